Partial Public Class finishingProcess
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Catch of each load_data stage: resets con and con1, and drops and shows a row that the
    ''' error left half-built.
    ''' </summary>
    Private Sub loadStageFailed(ByVal ex As Exception)
        ' The failed stage may have thrown while rdrtype or rdr1 was still open on con, so its own
        ' Close calls never ran. Closing and reopening con here lets the next stage send its
        ' finishingtype query on con without meeting a reader left over from this one.
        con.Close()
        con.Open()
        ' con1 gets the same reset for a rawstock or finishedstock reader that the failure left
        ' open. If any of these four calls throws, that exception leaves load_data from inside its
        ' Catch and no later stage runs.
        con1.Close()
        con1.Open()
        ' Only a failure after Items.Add and before irec advances leaves the count above irec.
        ' Example: with 3 rows listed, irec is 3. Items.Add raises the count to 4, then
        ' rdr2.GetValue throws for a bale that neither stock table holds. Since 4 > 3, row 3 is
        ' removed, and count and irec are both 3 again for the next stage.
        If ListView2.Items.Count > irec Then
            ' The dropped row was never counted in i. So when a stage's first row fails this way,
            ' i stays 0 in load_data and the next finishing table is still searched.
            ListView2.Items.RemoveAt(irec)
            ' The message appears only together with a dropped row, so an error before any Add, or
            ' after irec has advanced, ends the stage silently. A bale in stock in several
            ' finishing tables but in neither stock table can raise one message per such table.
            ' Each of those stages drops its first row and leaves i at 0, so the next table is
            ' tried.
            MsgBox(ex.Message, vbExclamation, "Load Error")
        End If
    End Sub
    ''' <summary>
    ''' Looks up the bale in ComboBox2 and appends one ListView2 row per in-stock record. It
    ''' searches finishing1 to finishing10 in that order and stops at the first table that yields
    ''' any row. It returns False for a bale already in the list or found in no table, and True
    ''' only on the closing path at the end when finishing10 gave rows.
    ''' </summary>
    Public Function load_data()
        ' baleFound is set when a stock reader yields a row. It is read only by the If that
        ' decides whether finishedstock is queried. The stock column reads further down run
        ' whatever its value.
        Dim baleFound As Boolean = False
        ' count supplies only the start index 0 of the repeat loop and is read nowhere else.
        Dim count As Integer = 0
        ' i is first the index of the repeat loop. After that it is the number of rows the current
        ' stage has added, which the test after each stage reads to decide whether the search goes
        ' on.
        Dim i As Integer
        ' baletype is a local shared by all ten stages, which is why each stage clears it before
        ' reading its own finishingtype row.
        Dim baletype As String
        ' The first column of each row comes from stage column 2. This test catches repeats only
        ' while that column holds the same text the user enters in ComboBox2. Both sides are
        ' trimmed here, while every query below passes ComboBox2.Text exactly as entered.
        For i = count To ListView2.Items.Count - 1
            ' Example: ComboBox2 holding " A7" and a listed item "A7" both trim to "A7", so the
            ' call stops here. Only the item text, subitem 0, is compared. With an empty list the
            ' loop body never runs and the search starts at once.
            If Trim(ComboBox2.Text) = Trim(ListView2.Items(i).Text) Then
                ' On a repeat the user is told, focus returns to ComboBox2, and False is returned
                ' before any query runs.
                MsgBox("This Carpet already selected !", vbExclamation, "Selection Error")
                ComboBox2.Focus()
                ' Assigning to the function name sets the result. Exit Function then returns False
                ' without touching ListView2, the text boxes or either connection.
                load_data = False
                Exit Function
            End If
        Next


        ' irec is the index the next Items.Add will give, and every SubItems call below reaches
        ' the new row through it. It must advance exactly once per added item. This holds only
        ' while ListView2 appends at the end. With its Sorting property set, Add inserts in sorted
        ' order and irec would point at a different row. Example: with 3 rows already listed, the
        ' first new row is index 3 and a second one is index 4.
        irec = ListView2.Items.Count

        ' The repeat loop leaves i at the list's row count when it finds no repeat, and at 0 for
        ' an empty list, so it is set back to 0 here.
        i = 0
        ' Nothing in this function sets clear_row back to False. So the listMainRec removal at the
        ' end depends on reaching that point with rows from finishing10.
        clear_row = True

        ' Each stage follows the same steps. Read baletype for table N from finishingtype. Read
        ' the in-stock rows for the bale from finishingN. For each row, fetch stock details from
        ' rawstock or, failing that, finishedstock. On any database or conversion error the Catch
        ' resets con and con1 and ends the stage; an error that left a half-built row drops it and
        ' is shown. A finishingN table that does not exist yet ends its stage silently. If the
        ' error comes before the first row is counted, i is still 0 and the next table is searched.
        Try
            ' i counts only the rows finishing1 adds in this call. The If at the end of this Try
            ' reads it to choose between returning at once and going on to finishing2.
            i = 0
            baletype = ""
            baleFound = False
            ' baletype is read from column 0 of each finishingtype row for this tablename. If
            ' there are several rows, the last one read wins. If there are none, baletype stays ""
            ' and rows take the size-plus-area path below.
            Dim strtype As String = "select * from finishingtype where tablename= 1 "
            ' If this query or the read of its result fails, finishing1 is never searched for the
            ' bale. Control then passes through the Catch to stage 2 as though finishing1 had no
            ' row.
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
            Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
            ' con carries this reader and then rdr1. Each is closed before the next ExecuteReader
            ' on con, because a Connector/NET connection allows only one open reader at a time.
            rdrtype = cmd.ExecuteReader
            While rdrtype.Read
                ' The value is converted to String on assignment. A NULL in column 0 cannot be
                ' converted, so it throws into the Catch before finishing1 is queried.
                baletype = rdrtype.GetValue(0)
            End While
            rdrtype.Close()

            Dim str As String
            ' Only the table name sits in the SQL text. The bale number goes in through @baleno,
            ' and instock=1 is part of the filter in every stage.
            str = "select * from finishing1 where instock=1 and baleno=@baleno"
            ' cmd1 first holds the finishing1 query on con. The same variable is reused for the
            ' finishedstock query inside the loop, but only after this command has already
            ' produced rdr1.
            Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
            ' Only rows with instock=1 are picked up. A bale listed in finishing1 but not in stock
            ' there moves the search on to finishing2.
            cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
            ' rdr1 starts before its first row. When finishing1 has no in-stock row for the bale,
            ' the While body never runs, i stays 0 and stage 2 follows.
            rdr1 = cmd1.ExecuteReader

            ' One bale can have several in-stock rows in a table. Each becomes its own list row,
            ' and the text boxes end up showing the values of the last one.
            While rdr1.Read
                ' rdr1 is still open on con, so the stock lookups run on the second connection,
                ' con1. Closing and reopening con1 for each row means it carries no open reader
                ' when this ExecuteReader runs.
                con1.Close()
                con1.Open()
                baleFound = False
                Dim str2 As String
                ' The stock lookup takes the bale number from ComboBox2, not from the stage row,
                ' so every row of one bale gets the same stock columns. Example: two in-stock
                ' finishing1 rows for the bale give two list rows with identical subitems 3 to 5.
                str2 = "select * from rawstock where baleno=@baleno"
                Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                ' The bale number is passed as a parameter value, so ComboBox2 text is never
                ' joined into the SQL string.
                cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                rdr2 = cmd2.ExecuteReader

                ' Read followed by Exit While leaves rdr2 on its first row, and the GetValue calls
                ' below read that row. A single Read is enough because only existence and one set
                ' of values are needed.
                While rdr2.Read
                    baleFound = True
                    Exit While
                End While
                ' finishedstock is queried only when rawstock has no row for the bale. baleFound
                ' is reset for each row, so this fallback is checked for every row.
                If baleFound = False Then
                    ' The rawstock reader has to be closed first, because the finishedstock reader
                    ' opens on the same con1.
                    rdr2.Close()
                    ' cmd1 is reassigned for the finishedstock query on con1. rdr1 keeps reading
                    ' from the reader it already holds, so the stage rows are unaffected.
                    str = "select * from finishedstock where baleno=@baleno"
                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                    cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    ' rdr2 now refers to the finishedstock reader. When rawstock had a row this
                    ' block never runs and rdr2 stays the rawstock reader, so rawstock wins when
                    ' both tables list the bale.
                    rdr2 = cmd1.ExecuteReader
                    ' With no finishedstock row either, baleFound stays False and rdr2 has no
                    ' current row when subitems 3 to 5 are read.
                    While rdr2.Read
                        baleFound = True
                        Exit While
                    End While
                End If
                ' Every stage lays the row out the same way. The item text is stage column 2.
                ' Subitems 1 and 2 are stage columns 0 and 1. Subitems 3, 4 and 5 are stock
                ' columns 2, 3 and 5. The query is select *, so columns are read by position.
                ' rawstock and finishedstock must therefore keep those three columns at the same
                ' positions, and all ten finishing tables must share one column order.
                Me.ListView2.Items.Add(rdr1.GetValue(2))
                ' SubItems.Add appends in order, so the position of each call fixes its index:
                ' this is subitem 1 and the next is 2. Adding, dropping or reordering any call
                ' shifts every index read later, including subitems 6, 8 and 10.
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                ' If neither stock table had a row, rdr2 has no current row and this read throws.
                ' The Catch then ends the stage.
                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))

                ' Subitems 6 and 7 depend on baletype. For BINDING, KHATTI, THOKAI and REPAIR they
                ' are stage columns 10 and 11, and TextBox6 shows column 11. For any other value,
                ' including "", subitem 6 is column 10, subitem 7 is cAREA, and TextBox6 shows
                ' column 10. Both paths add exactly two subitems, which keeps subitems 8 to 12 at
                ' fixed positions for the reads below.
                If baletype = "BINDING" Then
                    ' Concatenating with "" turns a NULL in column 10 or 11 into an empty cell and
                    ' an empty TextBox6 rather than an error.
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                    ' For these four baletype values TextBox6 takes stage column 11, the same
                    ' value as subitem 7.
                    TextBox6.Text = "" & rdr1.GetValue(11)
                ElseIf baletype = "KHATTI" Then
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                    TextBox6.Text = "" & rdr1.GetValue(11)
                ElseIf baletype = "THOKAI" Then
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                    TextBox6.Text = "" & rdr1.GetValue(11)
                ElseIf baletype = "REPAIR" Then
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                    TextBox6.Text = "" & rdr1.GetValue(11)
                Else
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                    ' TextBox6 gets stage column 10 as read, before the empty-size test can
                    ' replace the list cell with "0".
                    TextBox6.Text = "" & rdr1.GetValue(10)
                    ' In VB, comparing a string with = Nothing is also True for "", so the first
                    ' and last tests accept the same values. "--" and a NULL size, read as "", are
                    ' treated as no size as well. Or does not short-circuit, so all three reads run.
                    If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                        ' This overwrites the size cell just added at index 6 with "0". TextBox6
                        ' was set one line earlier and keeps the original "--" or "".
                        Me.ListView2.Items(irec).SubItems(6).Text = "0"
                        ' cAREA is forced to "0" so the area column does not carry a value left
                        ' from an earlier row or call.
                        cAREA = "0"

                        If rdr1.GetValue(4) = "M" Then
                            Dim MFEET As String = "Meter"

                        ElseIf rdr1.GetValue(4) = "F" Then
                            Dim MFEET As String = "Feet"

                        ElseIf rdr1.GetValue(4) = "Y" Then
                            Dim MFEET As String = "Yard"

                        End If
                    Else
                        ' Column 4 is compared with M, F and Y, which choose Meter, Feet or Yard
                        ' for calculateArea. Any other code skips the call. cAREA is a field, so
                        ' it then keeps whatever it held before, possibly a value set for an
                        ' earlier row.
                        If rdr1.GetValue(4) = "M" Then
                            Dim MFEET As String = "Meter"
                            ' calculateArea receives column 10 as the reader returned it, together
                            ' with the unit word chosen from column 4. Subitem 7 is cAREA as it
                            ' stands once the call returns.
                            calculateArea(rdr1.GetValue(10), "Meter")
                        ElseIf rdr1.GetValue(4) = "F" Then
                            Dim MFEET As String = "Feet"
                            calculateArea(rdr1.GetValue(10), "Feet")
                        ElseIf rdr1.GetValue(4) = "Y" Then
                            Dim MFEET As String = "Yard"
                            calculateArea(rdr1.GetValue(10), "Yard")
                        End If
                    End If
                    ' cAREA is added after both size branches, so the area always lands in subitem
                    ' 7 whichever branch ran.
                    Me.ListView2.Items(irec).SubItems.Add(cAREA)
                End If

                ' Subitems 8 to 12 are stage columns 5 and 4, stage column 12, baletype, and stage
                ' column 15. TextBox2 and TextBox5 read subitems 8 and 10 back, so they show stage
                ' columns 5 and 12.
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))
                ' Subitem 9 keeps the raw column 4 code, whether M, F, Y or any other value,
                ' whether or not it chose a unit.
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                ' Subitem 11 carries the finishing type with each row. Rows added by different
                ' calls can come from different tables, and each keeps the type of the table it
                ' came from.
                Me.ListView2.Items(irec).SubItems.Add(baletype)
                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                ' TextBox4 shows stage column 15, the same value as subitem 12 of the row just
                ' added.
                TextBox4.Text = "" & rdr1.GetValue(15)
                TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                ' i counts the rows this stage added and decides whether the next table is
                ' searched. irec moves to the index the next Items.Add will use.
                i = i + 1
                irec = irec + 1
                ' rdr2 is closed before the next row reopens con1 and runs a new stock query.
                rdr2.Close()
            End While
            ' rdr1 must be closed before the next stage sends another command on con.
            rdr1.Close()
            ' A match in finishing1 ends the function here. The listMainRec removal and the True
            ' result at the end are not reached on this path, and load_data is left without an
            ' assigned result.
            If i <> 0 Then
                ' This exit sits inside the Try. If stage 1 throws after counting rows, the Catch
                ' runs instead, and stage 2 is searched with i reset even though finishing1 rows
                ' are already listed.
                Exit Function
            End If

        Catch ex As Exception
            ' Completed finishing1 rows stay in ListView2 after an error, so finishing2 rows for
            ' the same bale can be appended after them in the same call.
            loadStageFailed(ex)
        End Try

        ' Stage 2 runs even after stage 1 threw, because stage 1's Catch does not rethrow. Unlike stage 1
        ' it has no Exit Function. The If after its End Try nests all later stages in its Else, so
        ' a match here still ends the search.
        Try
            ' Resetting i means that rows stage 1 completed before an error do not count. Only
            ' finishing2 rows decide whether stage 3 runs.
            i = 0
            ' Without this reset, a finishing2 with no finishingtype row would keep the type read
            ' for tablename 1 and could take the wrong subitem 6 and 7 path.
            baletype = ""
            baleFound = False
            ' Only the literal 2 differs from the stage 1 query. The value read applies to every
            ' finishing2 row this call adds.
            Dim strtype As String = "select * from finishingtype where tablename= 2 "
            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
            Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
            ' con accepts this command even after a stage 1 failure, because loadStageFailed
            ' closed and reopened it.
            rdrtype = cmd.ExecuteReader
            While rdrtype.Read
                baletype = rdrtype.GetValue(0)
            End While
            rdrtype.Close()

            Dim str As String
            ' A bale present in finishing2 with instock other than 1 adds nothing here and lets
            ' stage 3 run.
            str = "select * from finishing2 where instock=1 and baleno=@baleno"
            Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
            ' Each stage declares its own cmd1 inside its Try, so the parameter is bound again on
            ' this new command.
            cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
            Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
            rdr1 = cmd1.ExecuteReader

            ' Rows arrive in whatever order the server returns them, because the query has no
            ' ORDER BY. That order sets the order of the new list rows and decides which row's
            ' values the text boxes keep at the end.
            While rdr1.Read
                ' rdr1 on con stays open for the whole loop, so the stock queries for finishing2
                ' rows also run on con1.
                con1.Close()
                con1.Open()
                ' baleFound is cleared so that this row's fallback depends only on its own
                ' rawstock query.
                baleFound = False
                Dim str2 As String
                ' Each finishing2 row repeats the same rawstock query, because its parameter is
                ' ComboBox2.Text rather than a value from the row.
                str2 = "select * from rawstock where baleno=@baleno"
                Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                rdr2 = cmd2.ExecuteReader

                While rdr2.Read
                    baleFound = True
                    Exit While
                End While
                ' finishedstock is asked only when rawstock returned no row for the bale.
                If baleFound = False Then
                    rdr2.Close()
                    str = "select * from finishedstock where baleno=@baleno"
                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                    cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    rdr2 = cmd1.ExecuteReader
                    While rdr2.Read
                        baleFound = True
                        Exit While
                    End While
                End If
                ' Up to this line nothing in ListView2 has changed for the row. An error in the
                ' stock lookups above therefore ends the stage with the list as it was and no
                ' message.
                Me.ListView2.Items.Add(rdr1.GetValue(2))
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                ' These reads use whichever stock reader matched. When only finishedstock had the
                ' bale, its columns 2, 3 and 5 fill subitems 3 to 5.
                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))

                ' As in tables 1 and 3 to 10, BINDING, KHATTI, THOKAI and REPAIR take the
                ' two-column path here.
                If baletype = "BINDING" Then
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                    TextBox6.Text = "" & rdr1.GetValue(11)
                ElseIf baletype = "KHATTI" Or baletype = "THOKAI" Or baletype = "REPAIR" Then
                    ' The combined test chooses the same branch as the separate ElseIf tests in
                    ' the other stages for KHATTI, THOKAI and REPAIR.
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                    TextBox6.Text = "" & rdr1.GetValue(11)
                Else

                    ' Any other baletype comes here, including "" when finishingtype has no row
                    ' for tablename 2.
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                    TextBox6.Text = "" & rdr1.GetValue(10)
                    ' Example: a column 10 of "--" passes the second test. Subitem 6 becomes "0",
                    ' cAREA and so subitem 7 become "0", and TextBox6 keeps "--". A size of " " is
                    ' not "", so it fails all three tests and goes on to calculateArea when the
                    ' unit code is M, F or Y.
                    If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                        Me.ListView2.Items(irec).SubItems(6).Text = "0"
                        cAREA = "0"

                        If rdr1.GetValue(4) = "M" Then
                            Dim MFEET As String = "Meter"

                        ElseIf rdr1.GetValue(4) = "F" Then
                            Dim MFEET As String = "Feet"

                        ElseIf rdr1.GetValue(4) = "Y" Then
                            Dim MFEET As String = "Yard"

                        End If
                    Else

                        If rdr1.GetValue(4) = "M" Then
                            Dim MFEET As String = "Meter"
                            calculateArea(rdr1.GetValue(10), "Meter")

                        ElseIf rdr1.GetValue(4) = "F" Then
                            Dim MFEET As String = "Feet"
                            calculateArea(rdr1.GetValue(10), "Feet")

                        ElseIf rdr1.GetValue(4) = "Y" Then
                            Dim MFEET As String = "Yard"
                            calculateArea(rdr1.GetValue(10), "Yard")

                        End If

                    End If
                    Me.ListView2.Items(irec).SubItems.Add(cAREA)

                End If
                ' The five trailing subitems match stage 1, so code reading ListView2 by index
                ' sees one layout whatever table a row came from.
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                Me.ListView2.Items(irec).SubItems.Add(baletype)
                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                TextBox4.Text = "" & rdr1.GetValue(15)
                TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                ' One completed finishing2 row is enough for the If after this Try to skip every
                ' later stage.
                i = i + 1
                irec = irec + 1
                ' Closing rdr2 ends this row's lookup. con1 is closed and reopened again at the
                ' top of the next row in any case.
                rdr2.Close()
            End While
            ' rdr1 reaches this Close only when the loop ends normally. After an error inside the
            ' loop, the reset of con in loadStageFailed takes its place.
            rdr1.Close()
        Catch ex As Exception
            ' A failure after one or more finishing2 rows leaves i above 0. Stage 3 is then
            ' skipped and the completed rows remain in the list.
            loadStageFailed(ex)
        End Try
        ' The Then part is empty. When stage 2 counted any row, every later stage and the closing
        ' listMainRec step are skipped. Stages 3 to 10 below are nested the same way, each inside
        ' the Else of the one before.
        If i <> 0 Then
        Else
            ' Each nested stage has its own Try. A finishing3 error is handled by this stage's
            ' Catch, and the If after its End Try still decides whether stage 4 runs.
            Try
                i = 0
                baletype = ""
                baleFound = False
                ' finishing3 is searched only when finishing1 and finishing2 gave no row. Its body
                ' repeats stage 1, including all four two-column baletype values.
                Dim strtype As String = "select * from finishingtype where tablename= 3 "
                ' The finishingtype lookup for tablename 3 uses con, and its reader is closed
                ' before finishing3 is queried on the same connection.
                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
                Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
                rdrtype = cmd.ExecuteReader
                While rdrtype.Read
                    baletype = rdrtype.GetValue(0)
                End While
                rdrtype.Close()
                Dim str As String
                ' Only finishing3 rows with instock=1 are read. A bale present there but out of
                ' stock adds nothing.
                str = "select * from finishing3 where instock=1 and baleno=@baleno"
                Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
                ' From stage 3 on, rdr2 is declared once before the loop and reassigned for each
                ' row. Every row still opens its own reader and closes it at the end of the row.
                Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                rdr1 = cmd1.ExecuteReader
                ' Each finishing3 row returned becomes one list row with its own stock lookup on
                ' con1.
                While rdr1.Read
                    con1.Close()
                    con1.Open()
                    baleFound = False
                    Dim str2 As String
                    str2 = "select * from rawstock where baleno=@baleno"
                    Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                    cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)

                    rdr2 = cmd2.ExecuteReader
                    While rdr2.Read
                        baleFound = True
                        Exit While
                    End While
                    If baleFound = False Then
                        rdr2.Close()
                        str = "select * from finishedstock where baleno=@baleno"
                        cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                        cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                        rdr2 = cmd1.ExecuteReader
                        While rdr2.Read
                            baleFound = True
                            Exit While
                        End While
                    End If
                    ' From here on irec names this new row. Its index equals the number of rows
                    ' the list held before it was added.
                    Me.ListView2.Items.Add(rdr1.GetValue(2))
                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                    Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                    Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                    Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))
                    ' The baletype read for tablename 3 decides the path. Columns 10 and 11 either
                    ' go straight into subitems 6 and 7, or column 10 goes through the size test
                    ' and area calculation.
                    If baletype = "BINDING" Then
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                        TextBox6.Text = "" & rdr1.GetValue(11)
                    ElseIf baletype = "KHATTI" Then
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                        TextBox6.Text = "" & rdr1.GetValue(11)
                    ElseIf baletype = "THOKAI" Then
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                        TextBox6.Text = "" & rdr1.GetValue(11)
                    ElseIf baletype = "REPAIR" Then
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                        TextBox6.Text = "" & rdr1.GetValue(11)
                    Else
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                        TextBox6.Text = "" & rdr1.GetValue(10)

                        ' Every stage uses these same three tests, so only Nothing, "" and "--"
                        ' count as no size in any finishing table.
                        If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                            Me.ListView2.Items(irec).SubItems(6).Text = "0"
                            cAREA = "0"

                            If rdr1.GetValue(4) = "M" Then
                                Dim MFEET As String = "Meter"

                            ElseIf rdr1.GetValue(4) = "F" Then
                                Dim MFEET As String = "Feet"

                            ElseIf rdr1.GetValue(4) = "Y" Then
                                Dim MFEET As String = "Yard"

                            End If
                        Else
                            If rdr1.GetValue(4) = "M" Then
                                Dim MFEET As String = "Meter"
                                calculateArea(rdr1.GetValue(10), "Meter")
                            ElseIf rdr1.GetValue(4) = "F" Then
                                Dim MFEET As String = "Feet"
                                calculateArea(rdr1.GetValue(10), "Feet")
                            ElseIf rdr1.GetValue(4) = "Y" Then
                                Dim MFEET As String = "Yard"
                                calculateArea(rdr1.GetValue(10), "Yard")
                            End If
                        End If
                        Me.ListView2.Items(irec).SubItems.Add(cAREA)

                    End If
                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))

                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                    Me.ListView2.Items(irec).SubItems.Add(baletype)
                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                    TextBox4.Text = "" & rdr1.GetValue(15)
                    TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                    TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                    ' i and irec advance only after the last subitem and the text boxes are set.
                    ' That is why a half-built row is the only case in which the list count
                    ' exceeds irec.
                    i = i + 1
                    irec = irec + 1
                    rdr2.Close()
                End While
                rdr1.Close()
            Catch ex As Exception
                ' A finishing3 error before its first row was counted leaves i at 0, so the If
                ' below goes on to finishing4.
                loadStageFailed(ex)
            End Try
            ' Another empty Then: a finishing3 match ends load_data without assigning its result.
            ' The function has no declared type, so its result is then Nothing, which a caller
            ' converting to Boolean reads as False.
            If i <> 0 Then
            Else

                Try
                    i = 0
                    baletype = ""
                    baleFound = False
                    ' finishing4 is searched only when tables 1 to 3 gave no row. The count i is
                    ' reset so that only rows from this table decide the next step.
                    Dim strtype As String = "select * from finishingtype where tablename= 4 "
                    ' The finishingtype query for tablename 4 runs even when finishing4 turns out
                    ' to have no row for the bale.
                    Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
                    Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
                    rdrtype = cmd.ExecuteReader
                    While rdrtype.Read
                        baletype = rdrtype.GetValue(0)
                    End While
                    rdrtype.Close()
                    Dim str As String
                    str = "select * from finishing4 where instock=1 and baleno=@baleno"
                    Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                    cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                    Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
                    Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                    rdr1 = cmd1.ExecuteReader
                    While rdr1.Read
                        con1.Close()
                        con1.Open()
                        baleFound = False
                        Dim str2 As String
                        str2 = "select * from rawstock where baleno=@baleno"
                        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                        cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)

                        rdr2 = cmd2.ExecuteReader
                        While rdr2.Read
                            baleFound = True
                            Exit While
                        End While
                        If baleFound = False Then
                            rdr2.Close()
                            str = "select * from finishedstock where baleno=@baleno"
                            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                            cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                            rdr2 = cmd1.ExecuteReader
                            While rdr2.Read
                                baleFound = True
                                Exit While
                            End While
                        End If
                        ' Example: with 5 rows listed and two in-stock finishing4 rows for the
                        ' bale, this Add creates index 5 for the first row and index 6 for the
                        ' second.
                        Me.ListView2.Items.Add(rdr1.GetValue(2))
                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                        ' Example: finishing4 lists the bale in stock but neither stock table
                        ' holds it. The row is added and this read throws. loadStageFailed then
                        ' drops the row and shows the message, i stays 0, and finishing5 is
                        ' searched next.
                        Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                        Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                        Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))
                        ' For these four types TextBox6 shows column 11 and no area is calculated.
                        ' cAREA is not assigned on this path and keeps whatever it held.
                        If baletype = "BINDING" Then
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                            TextBox6.Text = "" & rdr1.GetValue(11)
                        ElseIf baletype = "KHATTI" Then
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                            TextBox6.Text = "" & rdr1.GetValue(11)
                        ElseIf baletype = "THOKAI" Then
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                            TextBox6.Text = "" & rdr1.GetValue(11)
                        ElseIf baletype = "REPAIR" Then
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                            TextBox6.Text = "" & rdr1.GetValue(11)
                        Else
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                            TextBox6.Text = "" & rdr1.GetValue(10)

                            If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                                ' Setting subitem 6 works because it was added just above the
                                ' test. If the test came before that Add, index 6 would not exist
                                ' yet and this line would throw.
                                Me.ListView2.Items(irec).SubItems(6).Text = "0"
                                cAREA = "0"

                                If rdr1.GetValue(4) = "M" Then
                                    Dim MFEET As String = "Meter"

                                ElseIf rdr1.GetValue(4) = "F" Then
                                    Dim MFEET As String = "Feet"

                                ElseIf rdr1.GetValue(4) = "Y" Then
                                    Dim MFEET As String = "Yard"

                                End If
                            Else
                                If rdr1.GetValue(4) = "M" Then
                                    Dim MFEET As String = "Meter"
                                    calculateArea(rdr1.GetValue(10), "Meter")
                                ElseIf rdr1.GetValue(4) = "F" Then
                                    Dim MFEET As String = "Feet"
                                    calculateArea(rdr1.GetValue(10), "Feet")
                                ElseIf rdr1.GetValue(4) = "Y" Then
                                    Dim MFEET As String = "Yard"
                                    calculateArea(rdr1.GetValue(10), "Yard")
                                End If
                            End If
                            Me.ListView2.Items(irec).SubItems.Add(cAREA)

                        End If
                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))

                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                        ' Subitem 11 is baletype even when that is "", so the cell exists but is
                        ' empty for a table without a finishingtype row.
                        Me.ListView2.Items(irec).SubItems.Add(baletype)
                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                        TextBox4.Text = "" & rdr1.GetValue(15)
                        TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                        TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                        i = i + 1
                        irec = irec + 1
                        rdr2.Close()
                    End While
                    rdr1.Close()
                Catch ex As Exception
                    ' As in every stage, loadStageFailed only resets the connections and drops a
                    ' half-built row. It leaves i, irec and baletype to the code that follows.
                    loadStageFailed(ex)
                End Try
                ' A finishing4 match ends the search here, and the closing listMainRec step is not
                ' reached.
                If i <> 0 Then
                Else
                    Try
                        i = 0
                        baletype = ""
                        baleFound = False
                        ' finishing5 is searched only when tables 1 to 4 gave no row. baletype and
                        ' baleFound are reset so nothing carries over from the earlier stages.
                        Dim strtype As String = "select * from finishingtype where tablename= 5 "
                        ' con is free for this command because every earlier stage either closed
                        ' its readers or was reset by loadStageFailed.
                        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
                        Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
                        rdrtype = cmd.ExecuteReader

                        While rdrtype.Read
                            baletype = rdrtype.GetValue(0)
                        End While
                        rdrtype.Close()
                        Dim str As String
                        str = "select * from finishing5 where instock=1 and baleno=@baleno"
                        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                        cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                        Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
                        Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                        ' Reaching this query means four earlier stages ran and none of them
                        ' counted a row.
                        rdr1 = cmd1.ExecuteReader
                        While rdr1.Read
                            con1.Close()
                            con1.Open()
                            baleFound = False
                            Dim str2 As String
                            str2 = "select * from rawstock where baleno=@baleno"
                            Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                            cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)

                            rdr2 = cmd2.ExecuteReader
                            While rdr2.Read
                                baleFound = True
                                Exit While
                            End While
                            If baleFound = False Then
                                rdr2.Close()
                                str = "select * from finishedstock where baleno=@baleno"
                                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                                cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                rdr2 = cmd1.ExecuteReader
                                While rdr2.Read
                                    baleFound = True
                                    Exit While
                                End While
                            End If
                            ' The item text is stage column 2, the value that a later call's
                            ' repeat check compares with ComboBox2.
                            Me.ListView2.Items.Add(rdr1.GetValue(2))
                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                            Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                            Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                            Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))
                            ' For a finishing5 row of one of the four listed types, subitems 6 and
                            ' 7 are columns 10 and 11, and calculateArea is not called.
                            If baletype = "BINDING" Then
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                TextBox6.Text = "" & rdr1.GetValue(11)
                            ElseIf baletype = "KHATTI" Then
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                TextBox6.Text = "" & rdr1.GetValue(11)
                            ElseIf baletype = "THOKAI" Then
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                TextBox6.Text = "" & rdr1.GetValue(11)
                            ElseIf baletype = "REPAIR" Then
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                TextBox6.Text = "" & rdr1.GetValue(11)
                            Else
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                TextBox6.Text = "" & rdr1.GetValue(10)

                                If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                                    Me.ListView2.Items(irec).SubItems(6).Text = "0"
                                    ' Forcing cAREA here also reaches later rows. A following row
                                    ' whose unit code is not M, F or Y keeps this "0" in subitem
                                    ' 7.
                                    cAREA = "0"
                                    If rdr1.GetValue(4) = "M" Then
                                        Dim MFEET As String = "Meter"
                                    ElseIf rdr1.GetValue(4) = "F" Then
                                        Dim MFEET As String = "Feet"
                                    ElseIf rdr1.GetValue(4) = "Y" Then
                                        Dim MFEET As String = "Yard"
                                    End If
                                Else
                                    If rdr1.GetValue(4) = "M" Then
                                        Dim MFEET As String = "Meter"

                                        calculateArea(rdr1.GetValue(10), "Meter")

                                    ElseIf rdr1.GetValue(4) = "F" Then
                                        Dim MFEET As String = "Feet"
                                        calculateArea(rdr1.GetValue(10), "Feet")
                                    ElseIf rdr1.GetValue(4) = "Y" Then
                                        Dim MFEET As String = "Yard"
                                        calculateArea(rdr1.GetValue(10), "Yard")
                                    End If
                                End If
                                Me.ListView2.Items(irec).SubItems.Add(cAREA)

                            End If
                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))
                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                            Me.ListView2.Items(irec).SubItems.Add(baletype)
                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                            ' TextBox4 takes column 15 with "" prepended, so a NULL shows as
                            ' empty. Subitem 12 holds the same text.
                            TextBox4.Text = "" & rdr1.GetValue(15)
                            TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                            TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                            i = i + 1
                            irec = irec + 1
                            rdr2.Close()
                        End While
                        rdr1.Close()
                    Catch ex As Exception
                        ' The Catch does not rethrow, so load_data goes on to the If below after
                        ' any finishing5 failure.
                        loadStageFailed(ex)
                    End Try
                    ' A finishing5 match skips stages 6 to 10 and the closing step.
                    If i <> 0 Then
                    Else
                        Try
                            i = 0
                            baletype = ""
                            baleFound = False
                            ' finishing6 is searched only when tables 1 to 5 gave no row. An error
                            ' in an earlier stage counts as no row if it came before that stage
                            ' counted its first row.
                            Dim strtype As String = "select * from finishingtype where tablename= 6 "
                            ' Only the literal 6 differs from the other finishingtype queries. A
                            ' NULL type for it ends stage 6 before finishing6 is queried.
                            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
                            Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
                            rdrtype = cmd.ExecuteReader
                            While rdrtype.Read
                                baletype = rdrtype.GetValue(0)
                            End While
                            rdrtype.Close()
                            Dim str As String
                            ' finishing6 must keep the column positions the reads below use: 0, 1,
                            ' 2, 4, 5, 10, 11, 12 and 15.
                            str = "select * from finishing6 where instock=1 and baleno=@baleno"
                            Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                            cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                            Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
                            Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                            rdr1 = cmd1.ExecuteReader
                            ' Every finishing6 row with instock=1 runs one or two stock queries on
                            ' con1 before its list row is built.
                            While rdr1.Read
                                con1.Close()
                                con1.Open()
                                baleFound = False
                                Dim str2 As String
                                str2 = "select * from rawstock where baleno=@baleno"
                                Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                                cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                rdr2 = cmd2.ExecuteReader
                                While rdr2.Read
                                    baleFound = True
                                    Exit While
                                End While
                                If baleFound = False Then
                                    rdr2.Close()
                                    str = "select * from finishedstock where baleno=@baleno"
                                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                                    cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                    rdr2 = cmd1.ExecuteReader
                                    While rdr2.Read
                                        baleFound = True
                                        Exit While
                                    End While
                                End If
                                Me.ListView2.Items.Add(rdr1.GetValue(2))
                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                                ' Subitems 3, 4 and 5 read stock columns 2, 3 and 5 by position.
                                ' No other column of the stock row is read anywhere.
                                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))
                                If baletype = "BINDING" Then
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                    TextBox6.Text = "" & rdr1.GetValue(11)
                                ElseIf baletype = "KHATTI" Then
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                    TextBox6.Text = "" & rdr1.GetValue(11)
                                ElseIf baletype = "THOKAI" Then
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                    TextBox6.Text = "" & rdr1.GetValue(11)
                                ElseIf baletype = "REPAIR" Then
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                    TextBox6.Text = "" & rdr1.GetValue(11)
                                Else
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                    TextBox6.Text = "" & rdr1.GetValue(10)
                                    If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                                        Me.ListView2.Items(irec).SubItems(6).Text = "0"
                                        cAREA = "0"
                                        If rdr1.GetValue(4) = "M" Then
                                            Dim MFEET As String = "Meter"

                                        ElseIf rdr1.GetValue(4) = "F" Then
                                            Dim MFEET As String = "Feet"
                                        ElseIf rdr1.GetValue(4) = "Y" Then
                                            Dim MFEET As String = "Yard"
                                        End If
                                    Else
                                        If rdr1.GetValue(4) = "M" Then
                                            Dim MFEET As String = "Meter"
                                            ' calculateArea is called once for each finishing6 row
                                            ' that has a size and a unit code of M, F or Y.
                                            calculateArea(rdr1.GetValue(10), "Meter")
                                        ElseIf rdr1.GetValue(4) = "F" Then
                                            Dim MFEET As String = "Feet"
                                            calculateArea(rdr1.GetValue(10), "Feet")
                                        ElseIf rdr1.GetValue(4) = "Y" Then
                                            Dim MFEET As String = "Yard"
                                            calculateArea(rdr1.GetValue(10), "Yard")
                                        End If
                                    End If
                                    Me.ListView2.Items(irec).SubItems.Add(cAREA)

                                End If
                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))

                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                                Me.ListView2.Items(irec).SubItems.Add(baletype)
                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                                TextBox4.Text = "" & rdr1.GetValue(15)
                                TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                                ' When finishing6 supplies rows, i ends at their number and the
                                ' empty Then below ends the search.
                                i = i + 1
                                irec = irec + 1
                                rdr2.Close()
                            End While
                            rdr1.Close()
                        Catch ex As Exception
                            ' An error while opening finishing6 still lets stage 7 run, because i
                            ' was reset to 0 at the start of this stage.
                            loadStageFailed(ex)
                        End Try
                        If i <> 0 Then
                        Else
                            Try
                                i = 0
                                baletype = ""
                                baleFound = False
                                ' finishing7 is searched only when tables 1 to 6 gave no row. The
                                ' row layout and text box updates match stage 1.
                                Dim strtype As String = "select * from finishingtype where tablename= 7 "
                                ' Stage 7 repeats the same finishingtype step. For a bale found
                                ' nowhere and with no errors, each of the ten stages issues this
                                ' query and its finishing query, so twenty queries run on con.
                                Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
                                Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
                                rdrtype = cmd.ExecuteReader
                                While rdrtype.Read
                                    baletype = rdrtype.GetValue(0)
                                End While
                                rdrtype.Close()
                                Dim str As String
                                str = "select * from finishing7 where instock=1 and baleno=@baleno"
                                Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                                cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
                                Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                                rdr1 = cmd1.ExecuteReader
                                ' Several finishing7 rows for the bale become several list rows in
                                ' this one call, each counted in i.
                                While rdr1.Read
                                    con1.Close()
                                    con1.Open()
                                    baleFound = False
                                    Dim str2 As String
                                    str2 = "select * from rawstock where baleno=@baleno"
                                    Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                                    cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)

                                    rdr2 = cmd2.ExecuteReader
                                    While rdr2.Read
                                        baleFound = True
                                        Exit While
                                    End While
                                    If baleFound = False Then
                                        rdr2.Close()
                                        str = "select * from finishedstock where baleno=@baleno"
                                        cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                                        cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                        rdr2 = cmd1.ExecuteReader
                                        While rdr2.Read
                                            baleFound = True
                                            Exit While
                                        End While
                                    End If
                                    Me.ListView2.Items.Add(rdr1.GetValue(2))
                                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                                    Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                                    Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                                    Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))
                                    If baletype = "BINDING" Then
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                        TextBox6.Text = "" & rdr1.GetValue(11)
                                    ElseIf baletype = "KHATTI" Then
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                        TextBox6.Text = "" & rdr1.GetValue(11)
                                    ElseIf baletype = "THOKAI" Then
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                        TextBox6.Text = "" & rdr1.GetValue(11)
                                    ElseIf baletype = "REPAIR" Then
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                        TextBox6.Text = "" & rdr1.GetValue(11)
                                    Else
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                        TextBox6.Text = "" & rdr1.GetValue(10)
                                        If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                                            Me.ListView2.Items(irec).SubItems(6).Text = "0"
                                            cAREA = "0"
                                            If rdr1.GetValue(4) = "M" Then
                                                Dim MFEET As String = "Meter"
                                            ElseIf rdr1.GetValue(4) = "F" Then
                                                Dim MFEET As String = "Feet"
                                            ElseIf rdr1.GetValue(4) = "Y" Then
                                                Dim MFEET As String = "Yard"
                                            End If
                                        Else
                                            If rdr1.GetValue(4) = "M" Then
                                                Dim MFEET As String = "Meter"
                                                calculateArea(rdr1.GetValue(10), "Meter")
                                            ElseIf rdr1.GetValue(4) = "F" Then
                                                Dim MFEET As String = "Feet"
                                                calculateArea(rdr1.GetValue(10), "Feet")
                                            ElseIf rdr1.GetValue(4) = "Y" Then
                                                Dim MFEET As String = "Yard"
                                                calculateArea(rdr1.GetValue(10), "Yard")
                                            End If
                                        End If
                                        Me.ListView2.Items(irec).SubItems.Add(cAREA)
                                    End If
                                    ' Subitem 8 is stage column 5 and subitem 9 is column 4, the
                                    ' reverse of their order in the table.
                                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))
                                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                                    Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                                    Me.ListView2.Items(irec).SubItems.Add(baletype)
                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                                    TextBox4.Text = "" & rdr1.GetValue(15)
                                    TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                                    TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                                    i = i + 1
                                    irec = irec + 1
                                    rdr2.Close()
                                End While
                                rdr1.Close()
                            Catch ex As Exception
                                loadStageFailed(ex)
                            End Try
                            ' A finishing7 match ends the search; otherwise finishing8 is tried.
                            If i <> 0 Then
                            Else
                                Try
                                    i = 0
                                    baletype = ""
                                    baleFound = False
                                    ' finishing8 is searched only when tables 1 to 7 gave no row.
                                    ' The baletype for tablename 8 chooses the subitem 6 and 7
                                    ' path as in stage 1.
                                    Dim strtype As String = "select * from finishingtype where tablename= 8 "
                                    Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
                                    Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
                                    rdrtype = cmd.ExecuteReader
                                    While rdrtype.Read
                                        baletype = rdrtype.GetValue(0)
                                    End While
                                    rdrtype.Close()
                                    Dim str As String
                                    str = "select * from finishing8 where instock=1 and baleno=@baleno"
                                    Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                                    cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                    Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
                                    Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                                    rdr1 = cmd1.ExecuteReader
                                    ' Each finishing8 row gets its own stock lookup. Both queries
                                    ' use the same bale number, so every row of this stage
                                    ' resolves to the same stock row.
                                    While rdr1.Read
                                        con1.Close()
                                        con1.Open()
                                        baleFound = False
                                        Dim str2 As String
                                        str2 = "select * from rawstock where baleno=@baleno"
                                        Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                                        cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)

                                        rdr2 = cmd2.ExecuteReader
                                        While rdr2.Read
                                            baleFound = True
                                            Exit While
                                        End While
                                        If baleFound = False Then
                                            rdr2.Close()
                                            str = "select * from finishedstock where baleno=@baleno"
                                            cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                                            cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                            ' This finishedstock reader replaces rdr2 only for the
                                            ' current finishing8 row. The next row starts again
                                            ' with rawstock.
                                            rdr2 = cmd1.ExecuteReader
                                            While rdr2.Read
                                                baleFound = True
                                                Exit While
                                            End While
                                        End If
                                        Me.ListView2.Items.Add(rdr1.GetValue(2))
                                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                                        Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                                        Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                                        Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))
                                        If baletype = "BINDING" Then
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                            TextBox6.Text = "" & rdr1.GetValue(11)
                                        ElseIf baletype = "KHATTI" Then
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                            TextBox6.Text = "" & rdr1.GetValue(11)
                                        ElseIf baletype = "THOKAI" Then
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                            TextBox6.Text = "" & rdr1.GetValue(11)
                                        ElseIf baletype = "REPAIR" Then
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                            TextBox6.Text = "" & rdr1.GetValue(11)
                                        Else
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                            TextBox6.Text = "" & rdr1.GetValue(10)
                                            If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                                                Me.ListView2.Items(irec).SubItems(6).Text = "0"
                                                cAREA = "0"
                                                If rdr1.GetValue(4) = "M" Then
                                                    Dim MFEET As String = "Meter"
                                                ElseIf rdr1.GetValue(4) = "F" Then
                                                    Dim MFEET As String = "Feet"
                                                ElseIf rdr1.GetValue(4) = "Y" Then
                                                    Dim MFEET As String = "Yard"
                                                End If
                                            Else
                                                If rdr1.GetValue(4) = "M" Then
                                                    Dim MFEET As String = "Meter"
                                                    ' For unit code M the area is calculated with
                                                    ' "Meter", while subitem 9 still holds the code M
                                                    ' itself.
                                                    calculateArea(rdr1.GetValue(10), "Meter")
                                                ElseIf rdr1.GetValue(4) = "F" Then
                                                    Dim MFEET As String = "Feet"
                                                    calculateArea(rdr1.GetValue(10), "Feet")
                                                ElseIf rdr1.GetValue(4) = "Y" Then
                                                    Dim MFEET As String = "Yard"
                                                    calculateArea(rdr1.GetValue(10), "Yard")
                                                End If

                                            End If
                                            Me.ListView2.Items(irec).SubItems.Add(cAREA)

                                        End If
                                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))

                                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                                        Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                                        Me.ListView2.Items(irec).SubItems.Add(baletype)
                                        Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                                        TextBox4.Text = "" & rdr1.GetValue(15)
                                        ' Subitems 8 and 10 are read back from the row at irec,
                                        ' which is still the row just built because irec has not
                                        ' advanced yet. If irec were incremented before these two
                                        ' lines, Items(irec) would address a row that does not
                                        ' exist and throw.
                                        TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                                        TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                                        i = i + 1
                                        irec = irec + 1
                                        rdr2.Close()
                                    End While
                                    ' Closing rdr1 frees con for the stage 9 finishingtype query,
                                    ' which runs if this stage counted no row.
                                    rdr1.Close()
                                Catch ex As Exception
                                    loadStageFailed(ex)
                                End Try
                                ' A finishing8 match ends the search. Stages 9 and 10 and the
                                ' closing step are then skipped.
                                If i <> 0 Then
                                Else
                                    Try
                                        i = 0
                                        baletype = ""
                                        baleFound = False
                                        ' finishing9 is searched only when tables 1 to 8 gave no
                                        ' row. A match here skips stage 10 and the closing
                                        ' listMainRec step.
                                        Dim strtype As String = "select * from finishingtype where tablename= 9 "
                                        Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
                                        Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
                                        rdrtype = cmd.ExecuteReader
                                        While rdrtype.Read
                                            baletype = rdrtype.GetValue(0)
                                        End While
                                        rdrtype.Close()
                                        Dim str As String
                                        str = "select * from finishing9 where instock=1 and baleno=@baleno"
                                        Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                                        cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                        Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
                                        Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                                        rdr1 = cmd1.ExecuteReader
                                        ' Each finishing9 row with the bale in stock adds one list
                                        ' row.
                                        While rdr1.Read
                                            con1.Close()
                                            con1.Open()
                                            baleFound = False
                                            Dim str2 As String
                                            str2 = "select * from rawstock where baleno=@baleno"
                                            Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                                            cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)

                                            rdr2 = cmd2.ExecuteReader
                                            While rdr2.Read
                                                baleFound = True
                                                Exit While
                                            End While
                                            If baleFound = False Then
                                                rdr2.Close()
                                                str = "select * from finishedstock where baleno=@baleno"
                                                cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                                                cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                                rdr2 = cmd1.ExecuteReader
                                                While rdr2.Read
                                                    baleFound = True
                                                    Exit While
                                                End While
                                            End If
                                            ' Example: with no rows listed before the call and one
                                            ' finishing9 row, this Add creates index 0, and irec
                                            ' becomes 1 once the row is complete.
                                            Me.ListView2.Items.Add(rdr1.GetValue(2))
                                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                                            Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                                            Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                                            Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))
                                            If baletype = "BINDING" Then
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                                TextBox6.Text = "" & rdr1.GetValue(11)
                                            ElseIf baletype = "KHATTI" Then
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                                TextBox6.Text = "" & rdr1.GetValue(11)
                                            ElseIf baletype = "THOKAI" Then
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                                TextBox6.Text = "" & rdr1.GetValue(11)
                                            ElseIf baletype = "REPAIR" Then
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                                TextBox6.Text = "" & rdr1.GetValue(11)
                                            Else
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                TextBox6.Text = "" & rdr1.GetValue(10)
                                                If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                                                    Me.ListView2.Items(irec).SubItems(6).Text = "0"
                                                    cAREA = "0"
                                                    If rdr1.GetValue(4) = "M" Then
                                                        Dim MFEET As String = "Meter"
                                                    ElseIf rdr1.GetValue(4) = "F" Then
                                                        Dim MFEET As String = "Feet"
                                                    ElseIf rdr1.GetValue(4) = "Y" Then
                                                        Dim MFEET As String = "Yard"
                                                    End If
                                                Else
                                                    If rdr1.GetValue(4) = "M" Then
                                                        Dim MFEET As String = "Meter"
                                                        calculateArea(rdr1.GetValue(10), "Meter")
                                                    ElseIf rdr1.GetValue(4) = "F" Then
                                                        Dim MFEET As String = "Feet"
                                                        calculateArea(rdr1.GetValue(10), "Feet")
                                                    ElseIf rdr1.GetValue(4) = "Y" Then
                                                        Dim MFEET As String = "Yard"
                                                        calculateArea(rdr1.GetValue(10), "Yard")
                                                    End If
                                                End If
                                                Me.ListView2.Items(irec).SubItems.Add(cAREA)

                                            End If
                                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))

                                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                                            Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                                            Me.ListView2.Items(irec).SubItems.Add(baletype)
                                            Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                                            TextBox4.Text = "" & rdr1.GetValue(15)
                                            TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                                            TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                                            i = i + 1
                                            irec = irec + 1
                                            rdr2.Close()
                                        End While
                                        ' Closing rdr1 here frees con for stage 10 when finishing9
                                        ' gave no row.
                                        rdr1.Close()
                                    Catch ex As Exception
                                        loadStageFailed(ex)
                                    End Try
                                    ' A finishing9 match leaves listMainRec untouched and
                                    ' load_data unassigned.
                                    If i <> 0 Then
                                    Else
                                        Try
                                            ' This reset matters more than in the other stages.
                                            ' The i left by stage 10 is the value the closing step
                                            ' tests, so only finishing10 rows can lead to the
                                            ' listMainRec removal.
                                            i = 0
                                            baletype = ""
                                            baleFound = False
                                            ' finishing10 is the last table searched. Whatever it
                                            ' yields, control then goes on to the closing step.
                                            Dim strtype As String = "select * from finishingtype where tablename= 10 "
                                            Dim cmd As New MySql.Data.MySqlClient.MySqlCommand(strtype, con)
                                            Dim rdrtype As MySql.Data.MySqlClient.MySqlDataReader
                                            rdrtype = cmd.ExecuteReader
                                            While rdrtype.Read
                                                baletype = rdrtype.GetValue(0)
                                            End While
                                            rdrtype.Close()
                                            Dim str As String
                                            ' finishing10 is the last table tried. A bale in stock
                                            ' in none of the ten tables adds no rows here, and the
                                            ' function returns False.
                                            str = "select * from finishing10 where instock=1 and baleno=@baleno"
                                            Dim cmd1 As New MySql.Data.MySqlClient.MySqlCommand(str, con)
                                            cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                            Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader
                                            Dim rdr2 As MySql.Data.MySqlClient.MySqlDataReader
                                            ' The number of rows this reader yields alone decides
                                            ' the function's final result on this path.
                                            rdr1 = cmd1.ExecuteReader
                                            While rdr1.Read
                                                con1.Close()
                                                con1.Open()
                                                baleFound = False
                                                Dim str2 As String
                                                str2 = "select * from rawstock where baleno=@baleno"
                                                Dim cmd2 As New MySql.Data.MySqlClient.MySqlCommand(str2, con1)
                                                cmd2.Parameters.AddWithValue("@baleno", ComboBox2.Text)

                                                rdr2 = cmd2.ExecuteReader
                                                While rdr2.Read
                                                    baleFound = True
                                                    Exit While
                                                End While
                                                If baleFound = False Then
                                                    rdr2.Close()
                                                    str = "select * from finishedstock where baleno=@baleno"
                                                    cmd1 = New MySql.Data.MySqlClient.MySqlCommand(str, con1)
                                                    cmd1.Parameters.AddWithValue("@baleno", ComboBox2.Text)
                                                    rdr2 = cmd1.ExecuteReader
                                                    While rdr2.Read
                                                        baleFound = True
                                                        Exit While
                                                    End While
                                                End If
                                                ' A finishing10 row that fails after this Add is
                                                ' dropped like any other. If it was the first row, i
                                                ' stays 0 and the closing step returns False.
                                                Me.ListView2.Items.Add(rdr1.GetValue(2))
                                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(0))
                                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(1))
                                                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(2))
                                                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(3))
                                                Me.ListView2.Items(irec).SubItems.Add(rdr2.GetValue(5))
                                                If baletype = "BINDING" Then
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                                    TextBox6.Text = "" & rdr1.GetValue(11)
                                                ElseIf baletype = "KHATTI" Then
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                                    TextBox6.Text = "" & rdr1.GetValue(11)
                                                ElseIf baletype = "THOKAI" Then
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                                    TextBox6.Text = "" & rdr1.GetValue(11)
                                                ElseIf baletype = "REPAIR" Then
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(11))
                                                    TextBox6.Text = "" & rdr1.GetValue(11)
                                                Else
                                                    Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(10))
                                                    TextBox6.Text = "" & rdr1.GetValue(10)
                                                    If ("" & rdr1.GetValue(10)) = Nothing Or ("" & rdr1.GetValue(10)) = "--" Or ("" & rdr1.GetValue(10)) = "" Then
                                                        Me.ListView2.Items(irec).SubItems(6).Text = "0"
                                                        cAREA = "0"
                                                        If rdr1.GetValue(4) = "M" Then
                                                            Dim MFEET As String = "Meter"
                                                        ElseIf rdr1.GetValue(4) = "F" Then
                                                            Dim MFEET As String = "Feet"
                                                        ElseIf rdr1.GetValue(4) = "Y" Then
                                                            Dim MFEET As String = "Yard"
                                                        End If
                                                    Else
                                                        If rdr1.GetValue(4) = "M" Then
                                                            Dim MFEET As String = "Meter"
                                                            calculateArea(rdr1.GetValue(10), "Meter")
                                                        ElseIf rdr1.GetValue(4) = "F" Then
                                                            Dim MFEET As String = "Feet"
                                                            calculateArea(rdr1.GetValue(10), "Feet")
                                                        ElseIf rdr1.GetValue(4) = "Y" Then
                                                            Dim MFEET As String = "Yard"
                                                            ' The same unit codes apply here. Any code other
                                                            ' than M, F or Y leaves calculateArea uncalled for
                                                            ' this finishing10 row.
                                                            calculateArea(rdr1.GetValue(10), "Yard")
                                                        End If
                                                    End If
                                                    Me.ListView2.Items(irec).SubItems.Add(cAREA)

                                                End If
                                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(5))

                                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(4))
                                                Me.ListView2.Items(irec).SubItems.Add(rdr1.GetValue(12))
                                                Me.ListView2.Items(irec).SubItems.Add(baletype)
                                                Me.ListView2.Items(irec).SubItems.Add("" & rdr1.GetValue(15))
                                                TextBox4.Text = "" & rdr1.GetValue(15)
                                                TextBox2.Text = Me.ListView2.Items(irec).SubItems(8).Text
                                                TextBox5.Text = ListView2.Items(irec).SubItems(10).Text
                                                ' Example: two finishing10 rows make i 2. The
                                                ' closing step then removes listMainRec index 0
                                                ' once, not once per row, and returns True.
                                                i = i + 1
                                                irec = irec + 1
                                                rdr2.Close()
                                            End While
                                            ' After the last finishing10 row, rdr1 is closed and
                                            ' the closing step below reads i.
                                            rdr1.Close()
                                        Catch ex As Exception
                                            ' After a stage 10 failure the closing step still
                                            ' runs. If rows were counted before the error, i is
                                            ' above 0, so index 0 of listMainRec is removed and
                                            ' True is returned. If none were counted, False is
                                            ' returned.
                                            loadStageFailed(ex)
                                        End Try
                                        ' This point is reached only when stages 1 to 9 all added
                                        ' no row. Stage 1 exits early on a match, and stages 2 to
                                        ' 9 skip this nested Else on a match. The first listMainRec
                                        ' entry is removed and True is returned only when
                                        ' finishing10 gave rows; otherwise nothing is removed and
                                        ' False is returned. RemoveAt(0) on an empty listMainRec throws
                                        ' ArgumentOutOfRangeException. This line sits outside
                                        ' every Try, so that exception reaches the caller.
                                        If clear_row = True And i <> 0 Then
                                            ' This always removes index 0, whatever bale was just
                                            ' looked up.
                                            listMainRec.Items.RemoveAt(0)
                                        End If
                                        ' The result here says whether finishing10 gave rows. The
                                        ' repeat check at the top also returns False.
                                        load_data = (i <> 0)
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Function
End Class
