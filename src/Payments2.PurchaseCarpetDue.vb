' Works out, for a chosen supplier id or challan, how much is still owed on carpet purchases, and
' also records payment entries in a pending list. data_pur_carpet builds its due rows in stages.
' It first finds distinct designs, then sizes per design, then rates per design and size, each
' stage feeding parallel lists to the next, before it totals the matching purchase rows.
' cmbId_KeyDown runs the loader picked by the radio buttons and derives the due, paid and balance
' labels from the last rows of listDue and listDone. Button1_Click, showdata and btnremove share
' the form-level counter i and the selected index ind to append and remove rows in listPayEntry.
Imports MySql.Data.MySqlClient
Imports System.Data.Sql
Imports MySql.Data

Partial Public Class Payments2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds listDue with one row per design, size and rate combination plus a summary row, then
    ''' calls showRecorddone to refill listDone; it always returns True.
    ''' </summary>
    Function data_pur_carpet() As Boolean

        ' Both lists are cleared here, so listDone is refilled only by the showRecorddone call at
        ' the end.
        listDue.Items.Clear()
        listDone.Items.Clear()
        Dim reader, reader1 As MySqlDataReader
        Dim command As New MySqlCommand
        Dim command1 As New MySqlCommand
        Dim i, z, s, j, k, p As Integer
        Dim st As String
        Dim recamt, avgdyerate, avgyarnrate As Decimal
        Dim look As Boolean = False
        Dim q, slipC, sizeC, designC As String
        Dim rate As Decimal
        Dim qty, qtytot, ratetot As Decimal
        Dim sqty As Integer = 0
        Dim str, um As String
        ' desiggetID runs parallel to sizelist, and rategetID and sizegetID run parallel to
        ' ratelist; entry n of each group describes the same combination.
        Dim designlist, sizelist, desiggetID, rategetID, sizegetID As List(Of String)
        Dim ratelist As List(Of Decimal)
        Dim yarnamttotal, Total, dyeingamttotal, totgrandamt As Decimal
        Dim code As String = ""

        Dim com As MySqlCommand
        slipC = ""
        j = 0
        k = 0
        look = 0
        recamt = 0
        i = 0
        qty = 0
        z = 0
        yarnamttotal = 0
        dyeingamttotal = 0
        totgrandamt = 0
        avgdyerate = 0
        avgyarnrate = 0

        designlist = New List(Of String)
        desiggetID = New List(Of String)
        sizelist = New List(Of String)
        rategetID = New List(Of String)
        sizegetID = New List(Of String)
        ratelist = New List(Of Decimal)
        com = New MySqlCommand


        Try
            ' The supplier id filter applies only when an id is entered and the slip is empty; in
            ' every other case, including both fields empty, the query filters on challan.
            If cmbId.Text <> "" And cmbSlip.Text = "" Then
                st = "select distinct(design),dat from purchase where sid=@id"
            Else
                st = "select distinct(design),dat from purchase where challan=@slip"

            End If
            com = New MySqlCommand(st, con)
            ' Both parameters are added every time, but the chosen query text uses only one of
            ' them.
            com.Parameters.AddWithValue("@id", cmbId.Text)
            com.Parameters.AddWithValue("@slip", cmbSlip.Text)
            reader = com.ExecuteReader
            While reader.Read
                ' The date range is checked only when no slip is given, and a row is kept only
                ' when both CheckGreaterMonth calls return True. The row date is the second
                ' argument of the first call and the first argument of the second.
                If cmbSlip.Text = "" Then
                    If CheckGreaterMonth(Datfrom.Text, reader.GetString(1)) = True And CheckGreaterMonth(reader.GetString(1), Datto.Text) = True Then
                        designlist.Add(reader.GetString(0))
                    Else

                    End If
                Else

                    designlist.Add(reader.GetString(0))
                End If
            End While
            reader.Close()
        Catch ex As Exception
            reader.Close()
        End Try
        ' Each design is expanded into its sizes, and the design is pushed into desiggetID
        ' alongside every size that is kept.
        For i = 0 To designlist.Count - 1
            Try
                If cmbId.Text <> "" And cmbSlip.Text = "" Then
                    st = "select distinct(siz),dat from purchase where sid=@id and design=@design"
                Else
                    st = "select distinct(siz),dat from purchase where challan=@slip and design=@design"
                End If
                com = New MySqlCommand(st, con)
                com.Parameters.AddWithValue("@id", cmbId.Text)
                com.Parameters.AddWithValue("@slip", cmbSlip.Text)
                com.Parameters.AddWithValue("@design", designlist(i))
                reader = com.ExecuteReader
                While reader.Read
                    If cmbSlip.Text = "" Then
                        If CheckGreaterMonth(Datfrom.Text, reader.GetString(1)) = True And CheckGreaterMonth(reader.GetString(1), Datto.Text) = True Then
                            sizelist.Add(reader.GetString(0))
                            desiggetID.Add(designlist(i))
                        Else

                        End If
                    Else

                        sizelist.Add(reader.GetString(0))
                        desiggetID.Add(designlist(i))
                    End If

                End While
                reader.Close()
            Catch ex As Exception
                reader.Close()

            End Try
        Next

        ' Each design and size pair is expanded into its rates, and the pair is copied into
        ' rategetID and sizegetID for every rate that is kept.
        For i = 0 To desiggetID.Count - 1
            Try
                If cmbId.Text <> "" And cmbSlip.Text = "" Then
                    st = "select distinct(rate),dat from purchase where sid=@id and design=@design and siz=@siz"
                Else
                    st = "select distinct(rate),dat from purchase where challan=@slip and design=@design and siz=@siz"
                End If
                com = New MySqlCommand(st, con)
                com.Parameters.AddWithValue("@id", cmbId.Text)
                com.Parameters.AddWithValue("@slip", cmbSlip.Text)
                com.Parameters.AddWithValue("@design", desiggetID(i))
                com.Parameters.AddWithValue("@siz", sizelist(i))
                reader = com.ExecuteReader
                While reader.Read
                    If cmbSlip.Text = "" Then
                        If CheckGreaterMonth(Datfrom.Text, reader.GetString(1)) = True And CheckGreaterMonth(reader.GetString(1), Datto.Text) = True Then
                            ' The rate column is read as a string and converted implicitly to
                            ' Decimal when it is stored in ratelist.
                            ratelist.Add(reader.GetString(0))

                            rategetID.Add(desiggetID(i))
                            sizegetID.Add(sizelist(i))
                        Else

                        End If
                    Else
                        ratelist.Add(reader.GetString(0))

                        rategetID.Add(desiggetID(i))
                        sizegetID.Add(sizelist(i))

                    End If

                End While
                reader.Close()
            Catch ex As Exception
                reader.Close()
            End Try

        Next
        ratetot = 0
        ' For each combination, every purchase row is counted as one piece and its column 11 is
        ' summed into recamt, under the same slip or date rules as the earlier stages.
        For i = 0 To rategetID.Count - 1
            Try
                recamt = 0
                If cmbId.Text <> "" And cmbSlip.Text = "" Then
                    str = "select * from purchase where sid=@id and design=@design and siz=@siz and rate=@rate"
                Else
                    str = "select * from purchase where challan=@slip  and design=@design and siz=@siz and rate=@rate"
                End If
                command1 = New MySqlCommand(str, con)
                command1.Parameters.AddWithValue("@id", cmbId.Text)
                command1.Parameters.AddWithValue("@slip", cmbSlip.Text)
                command1.Parameters.AddWithValue("@design", rategetID(i))
                command1.Parameters.AddWithValue("@siz", sizegetID(i))
                ' The rate is passed back as a string, so the match depends on how the Decimal
                ' formats as text.
                command1.Parameters.AddWithValue("@rate", CStr(ratelist(i)))
                reader1 = command1.ExecuteReader
                While reader1.Read
                    If cmbSlip.Text = "" Then
                        If CheckGreaterMonth(Datfrom.Text, reader1.GetString(1)) = True And CheckGreaterMonth(reader1.GetString(1), Datto.Text) = True Then
                            qtytot = qtytot + 1

                            recamt = recamt + reader1.GetString(11)
                        Else

                        End If
                    Else
                        qtytot = qtytot + 1
                        recamt = recamt + reader1.GetString(11)
                    End If

                End While
                um = ""

                ' Columns hold column 1 (the row date), column 2, columns 6 and 7 joined, the
                ' piece count, area, rate, amount, received, balance and two fixed zeros;
                ' SubItems(0) is the item text.
                listDue.Items.Add(reader1.GetString(1))
                listDue.Items(j).SubItems.Add(reader1.GetString(2))
                listDue.Items(j).SubItems.Add(reader1.GetString(6) & "  " & reader1.GetString(7))
                listDue.Items(j).SubItems.Add(qtytot)
                um = reader1.GetString(10)
                ' Single-letter unit codes from column 10 are expanded into the unit names passed
                ' to calculateArea; any other code is passed through unchanged.
                If um = "M" Then
                    um = "Meter"
                ElseIf um = "F" Then
                    um = "Feet"
                ElseIf um = "Y" Then
                    um = "Yard"
                ElseIf um = "P" Then
                    um = "Piece"
                ElseIf um = "I" Then
                    um = "Inch"
                End If

                ' cAREA is read right after this call as the per-piece area for the size in column
                ' 7.
                calculateArea(reader1.GetString(7), um)
                listDue.Items(j).SubItems.Add(Format((cAREA * qtytot), "0.0000"))
                listDue.Items(j).SubItems.Add(ratelist(i))
                ' Amount is rate times pieces times area; for example, rate 12, 3 pieces and area
                ' 2.5 give 90, and with 40 received the balance column shows 50.
                listDue.Items(j).SubItems.Add(ratelist(i) * qtytot * cAREA)
                listDue.Items(j).SubItems.Add(recamt)

                listDue.Items(j).SubItems.Add(((ratelist(i) * qtytot * cAREA) - recamt))


                listDue.Items(j).SubItems.Add("0.00")

                listDue.Items(j).SubItems.Add("0.00")
                ' The totals read back from the row's cell text. Despite the variable names,
                ' subitem 6 is the amount, 7 is received, 8 is the balance and 10 is the second
                ' zero column.
                avgdyerate = avgdyerate + listDue.Items(j).SubItems(6).Text
                yarnamttotal = yarnamttotal + listDue.Items(j).SubItems(8).Text
                dyeingamttotal = dyeingamttotal + listDue.Items(j).SubItems(10).Text
                totgrandamt = totgrandamt + listDue.Items(j).SubItems(7).Text
                ' j is the index of the next listDue row, and z counts the rows written and is
                ' shown as Tot.Pcs.
                j = j + 1
                z = z + 1

                ' qtytot must return to zero before the next combination, because it is only ever
                ' added to.
                qtytot = 0
                reader1.Close()
            Catch ex As Exception
                reader1.Close()
            End Try
        Next
        ' The summary row puts each total under the column it sums: amount in 6, received in 7,
        ' balance in 8 and the zero column in 10.
        listDue.Items.Add("")
        listDue.Items.Item(j).BackColor = Color.LightSkyBlue
        listDue.Items(j).SubItems.Add("Tot.Pcs")

        listDue.Items(j).SubItems.Add(z)
        listDue.Items(j).SubItems.Add("")
        listDue.Items(j).SubItems.Add("")
        listDue.Items(j).SubItems.Add("")
        listDue.Items(j).SubItems.Add(avgdyerate)
        listDue.Items(j).SubItems.Add(totgrandamt)
        listDue.Items(j).SubItems.Add(yarnamttotal)
        listDue.Items(j).SubItems.Add("0.00")
        listDue.Items(j).SubItems.Add(dyeingamttotal)


        showRecorddone()
        Return True
    End Function


    ''' <summary>
    ''' On Enter, the loader for the checked radio button runs; RadioButton2 has no branch here, so
    ''' the lists stay as they were.
    ''' </summary>
    Private Sub cmbId_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles cmbId.KeyDown
        Dim tm, totaldues, taxt, paidamt As Decimal
        Dim i As Integer
        If e.KeyCode = Keys.Enter Then
            If RadioButton1.Checked = True Then
                load_slip_byid()
                by_id()
                showRecorddone()
            ElseIf RadioButton3.Checked = True Then
                data_prchase_by_id()

            ElseIf RadioButton4.Checked = True Then
                data_sale()
            ElseIf RadioButton5.Checked = True Then
                data_pur_carpet()
            End If
            i = 0
            ' i is the index of the last row, which for data_pur_carpet is the summary row; the
            ' labels are filled only when there are at least two rows.
            i = listDue.Items.Count - 1
            tm = 0
            taxt = 0
            paidamt = 0
            If i > 0 Then
                ' Subitem 8 of the last row is the balance total and subitem 9 is the tax figure.
                ' For the carpet loader, subitem 9 is the fixed "0.00".
                tm = listDue.Items(i).SubItems(8).Text
                taxt = listDue.Items(i).SubItems(9).Text
                ' The amount paid is subitem 1 minus subitem 2 of the last listDone row, so
                ' listDone must hold at least one row here.
                paidamt = listDone.Items(listDone.Items.Count - 1).SubItems(1).Text - listDone.Items(listDone.Items.Count - 1).SubItems(2).Text


                ' For example, a due of 500, tax of 20 and a listDone row of 300 and 50 give paid
                ' 250 and a balance of 270.
                totaldues = tm + taxt - paidamt

                lbdue.Text = Format(tm, "0.00")
                lbDone.Text = Format(paidamt, "0.00")
                Label18.Text = Format(taxt, "0.00")
                lbBal.Text = Format(totaldues, "0.00")

            End If

        End If

    End Sub
    ''' <summary>
    ''' Picking an id reloads its slip list only in the RadioButton1 mode.
    ''' </summary>
    Private Sub cmbId_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbId.SelectedIndexChanged
        If RadioButton1.Checked = True Then
            load_slip_byid()
        Else

        End If

    End Sub
    ''' <summary>
    ''' Appends one payment row at index i, labelled with the process text of the checked radio
    ''' button. It relies on i equalling the current row count of listPayEntry.
    ''' </summary>
    Function showdata() As Boolean
        If RadioButton1.Checked = True Then
            process = rbProcessW.Text
        ElseIf RadioButton2.Checked = True Then
            process = rbProcessf.Text
        ElseIf RadioButton3.Checked = True Then
            process = RadioButton3.Text
        ElseIf RadioButton4.Checked = True Then
            process = RadioButton4.Text
        ElseIf RadioButton5.Checked = True Then
            process = RadioButton5.Text
        End If
        ' The picker date fills both the first column and the seventh subitem.
        listPayEntry.Items.Add(DateTimePicker2.Text)
        listPayEntry.Items(i).SubItems.Add(cmbSlip.Text)
        listPayEntry.Items(i).SubItems.Add(cmbId.Text)
        listPayEntry.Items(i).SubItems.Add(txtDdno.Text)
        If CheckBox1.Checked = False Then
            listPayEntry.Items(i).SubItems.Add(txtAmt.Text)
        Else
            ' When CheckBox1 is ticked the entry is a return, so the amount text is converted to a
            ' number and negated, and 250 becomes -250.
            listPayEntry.Items(i).SubItems.Add(-txtAmt.Text)
        End If
        listPayEntry.Items(i).SubItems.Add(txtBankName.Text)
        listPayEntry.Items(i).SubItems.Add(process)
        listPayEntry.Items(i).SubItems.Add(DateTimePicker2.Text)
        If CheckBox1.Checked = False Then
            listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
        Else
            ' A return with empty remarks gets the remark "Amount Return".
            If txtRemarks.Text = "" Then
                listPayEntry.Items(i).SubItems.Add("Amount Return")

            Else

                listPayEntry.Items(i).SubItems.Add(txtRemarks.Text)
            End If

        End If
        ' Keeps i in step with the rows added; btnremove decrements it.
        i = i + 1
    End Function

    ''' <summary>
    ''' Checks, in order, that an id, an amount and a DD/cheque number are present, focusing the
    ''' first empty field, before it adds the entry.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If cmbId.Text = Nothing Then
            MsgBox("Please Select contractor Id", MsgBoxStyle.Information, "Selection Error")

            cmbId.Focus()
        Else
            If cmbSlip.Text = Nothing Then
                ' An empty slip is stored as "0" in the entry.
                cmbSlip.Text = "0"
            End If
            If txtAmt.Text = Nothing Then
                MsgBox("Please Fill the Value in Amount Field", MsgBoxStyle.Information, "Selection Error")

                txtAmt.Focus()
            Else
                If txtDdno.Text = Nothing Then
                    MsgBox("Please Fill the Value in Dd/check/cashMamo Field", MsgBoxStyle.Information, "Selection Error")

                    txtDdno.Focus()

                Else
                    showdata()
                End If

            End If
        End If

    End Sub


    ''' <summary>
    ''' Selecting cash or bank copies the button caption into the bank name field, which showdata
    ''' stores with the entry.
    ''' </summary>
    Private Sub rbPayCash_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayCash.CheckedChanged
        txtBankName.Text = rbPayCash.Text
    End Sub

    Private Sub rbPayBank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPayBank.CheckedChanged
        txtBankName.Text = rbPayBank.Text
    End Sub

    Private Sub btnremove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnremove.Click
        ' Removes the row whose index was left in ind by listPayEntry_SelectedIndexChanged, and
        ' keeps i equal to the row count.
        listPayEntry.Items().RemoveAt(ind)
        i = i - 1
    End Sub

    Private Sub listPayEntry_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles listPayEntry.SelectedIndexChanged
        index = listPayEntry.SelectedIndices

        ' The empty loop only leaves ind holding the last selected index; with nothing selected,
        ' ind keeps its earlier value.
        For Each ind In index

        Next
    End Sub

    Private Sub txtAmt_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAmt.KeyPress
        ' Only letters are blocked, so digits, punctuation and control keys such as Backspace
        ' still reach the box.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Lists, for each issueorder row matching the slip and id, the expected cost as total received
    ''' area times the weaving rate, the amount already done and the difference.
    ''' </summary>
    Function showdue() As Boolean
        listDue.Items.Clear()
        Dim q As String
        Dim qty As Integer
        Dim command As MySqlCommand
        Dim reader, reader1, reader2, reader3 As MySqlDataReader
        Dim data As Double
        Dim hope As Double
        Dim doneAmt As Double = 0
        Dim com, avgyarnrate As Double
        Dim feetcost As Double
        Dim avgfeetcost As Double = 0
        Dim tax As Double = 0
        qty = 0
        ' Three connections are used because a MySqlDataReader keeps its connection busy; the
        ' outer reader holds con2 while the inner queries run on con and con1. con1 and con2 must
        ' be closed on entry.
        con2.Open()
        Dim columnName As String

        q = "select len from issueorder where slipno=@slip and id=@id "

        command = New MySqlCommand(q, con2)
        command.Parameters.AddWithValue("@slip", cmbSlip.Text)
        command.Parameters.AddWithValue("@id", cmbId.Text)
        reader = command.ExecuteReader

        While reader.Read
            q = "select * from recieved where slipno=@slip and id=@id "
            Dim command1 As New MySqlCommand(q, con)
            command1.Parameters.AddWithValue("@slip", cmbSlip.Text)
            command1.Parameters.AddWithValue("@id", cmbId.Text)
            reader1 = command1.ExecuteReader
            While reader1.Read
                ' Column 8 of each received row adds to doneAmt, and column 11 is the size whose
                ' area is computed in the unit named by the issue order's len code.
                doneAmt += reader1.GetValue(8)
                If reader.GetValue(0) = "M" Then
                    calculateArea(reader1.GetValue(11), "Meter")
                ElseIf reader.GetValue(0) = "F" Then
                    calculateArea(reader1.GetValue(11), "Feet")
                ElseIf reader.GetValue(0) = "Y" Then
                    calculateArea(reader1.GetValue(11), "Yard")
                ElseIf reader.GetValue(0) = "I" Then
                    calculateArea(reader1.GetValue(11), "Inch")
                ElseIf reader.GetValue(0) = "P" Then
                    calculateArea(reader1.GetValue(11), "Piece")
                End If
                ' com accumulates area and, like doneAmt, is not reset between outer rows; only
                ' avgfeetcost is cleared at the end of each pass.
                com += cAREA
            End While
            reader1.Close()
            con1.Open()
            q = ("select weavingrate from isumasterrate where slipno=@slip and id=@id")
            command1 = New MySqlCommand(q, con1)
            command1.Parameters.AddWithValue("@slip", cmbSlip.Text)
            command1.Parameters.AddWithValue("@id", cmbId.Text)
            reader2 = command1.ExecuteReader
            While reader2.Read
                ' When several rates match, the last one read is used.
                avgyarnrate = reader2.GetValue(0)
            End While
            reader2.Close()
            con1.Close()

            con1.Open()
            q = ("select dat from issueorder  where slipno=@slip and id=@id ")
            command1 = New MySqlCommand(q, con1)
            command1.Parameters.AddWithValue("@slip", cmbSlip.Text)
            command1.Parameters.AddWithValue("@id", cmbId.Text)
            reader3 = command1.ExecuteReader
            reader3.Read()

            ' For example, areas of 20 and 30 give com 50, and a weaving rate of 4 gives 200; with
            ' 150 done, the balance shown is 50.
            avgfeetcost = com * avgyarnrate

            hope = avgfeetcost - doneAmt

            listDue.Items.Add(reader3.GetValue(0))

            ' qty is used only as the index of the row being filled, and it advances once per
            ' outer row.
            listDue.Items(qty).SubItems.Add(cmbSlip.Text)

            listDue.Items(qty).SubItems.Add(Format(avgfeetcost, "0.00"))
            listDue.Items(qty).SubItems.Add(Format(doneAmt, "0.00"))
            listDue.Items(qty).SubItems.Add(Format(hope, "0.00"))
            qty += 1
            reader3.Close()
            con1.Close()
            avgfeetcost = 0
        End While
        reader.Close()
        con2.Close()
    End Function

End Class
