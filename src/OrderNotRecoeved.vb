' Builds a report of issued items whose issued quantity is not matched by the received quantity,
' using the issueorder, recieved and sheetdetails tables, and can copy that report into an Excel
' workbook. The Show button uses the checked radio button to pick one of five fill methods: all
' slips, one osno, one id, dates up to a limit, or dates in a range. Each fill method clears
' ListView1, adds one row per qualifying issueorder row, and ends with a blank row and a pink
' total-area row. The Excel button reads ListView1 as it stands, so an export holds whatever the
' last Show produced. The methods share three connections: con must already be open, while con1
' and con2 are opened and closed here around each use.
Imports MySql.Data.MySqlClient
''' <summary>
''' Report rows are built by position. Every fill method adds subitems in the same order, and the
''' Excel methods read them back by index, so adding or moving a subitem in one place shifts every
''' exported column after it.
''' </summary>
Public Class OrderNotRecoeved


    ''' <summary>
    ''' Covers every slip in issueorder. For each slip it reads the slip's rows on con. For each row
    ''' it sums the quantities in issueorder and recieved that share the slip, the osno (column 1)
    ''' and the tno (column 4), using con1. Here a row is added only when the difference is
    ''' positive, so lines where more was received than issued are left out. An exception shows a
    ''' message and leaves the rows added so far, without the two trailer rows.
    ''' </summary>
    Function Show_Data() As Boolean
        ' Running sum of the areas shown in this run. It starts at 0 and goes into the pink total
        ' row at the end. Rows whose unit code is not M, F or Y add nothing to it.
        Dim Total_Area As Double
        ' Declared outside the Try so the Catch can close it. It starts as Nothing so the check
        ' there still works when the failure comes before the first per-slip query.
        Dim tr As MySqlDataReader = Nothing
        ' Clearing first lets idx, which starts at 0, always equal the index of the item just
        ' added below.
        ListView1.Items.Clear()
        Try
            ' =======================================================================================
            '     finding slip no from issue order 
            Dim cmd As MySqlCommand
            Dim r As MySqlDataReader

            Dim str As String

            ' distinct yields each slip number once, so the loop below visits each slip a single
            ' time even when it has many issueorder lines.
            str = "select distinct (slipno) from issueorder"
            cmd = New MySqlCommand(str, con)
            ' con is not opened in this method, so it must be open on entry. On a closed
            ' connection ExecuteReader throws and control goes to the Catch.
            r = cmd.ExecuteReader
            Dim al As New List(Of String)

            While r.Read
                al.Add(r.GetString(0))
            End While
            ' The reader must be closed before the loop because con runs the per-slip query next,
            ' and a MySqlConnection allows only one open reader at a time.
            r.Close()
            '======================================================================================

            '  taking slip of list added
            Dim idx As Integer
            Dim idxn As Integer
            Dim i As Integer
            Dim tstr As String
            Dim tcmd As MySqlCommand

            Dim tstr1 As String
            Dim tcmd1 As MySqlCommand
            Dim tr1 As MySqlDataReader

            Dim iq, pendingQty, issuedQty, receivedQty As Integer
            i = 0
            For idxn = 0 To al.Count - 1
                ' Selects whole rows, which are then read by column position (0, 1, 2, 4, 5, 6, 9
                ' and 10). Changing the column order of issueorder changes what each report column
                ' shows.
                tstr = "select * from issueorder where slipno=@slipno"


                tcmd = New MySqlCommand(tstr, con)
                tcmd.Parameters.AddWithValue("@slipno", al(idxn))
                ' tr stays open on con for the whole inner loop. That is why every nested lookup
                ' below runs on con1 and not on con.
                tr = tcmd.ExecuteReader
                i = 0
                Do While tr.Read
                    ' total quantity from issue order
                    con1.Open()
                    issuedQty = 0
                    ' Sums every issueorder line with the same slip, osno and tno, not only the
                    ' current row. Example: lines with quantities 5 and 3 give issuedQty 8. If a
                    ' slip holds two lines with the same osno and tno, each line repeats this sum,
                    ' and both get a report row showing the same pending quantity.
                    tstr1 = "select quantity from issueorder where slipno=@slipno and osno=@osno and tno=@tno"


                    tcmd1 = New MySqlCommand(tstr1, con1)
                    tcmd1.Parameters.AddWithValue("@slipno", al(idxn))
                    tcmd1.Parameters.AddWithValue("@osno", tr.GetString(1))
                    tcmd1.Parameters.AddWithValue("@tno", tr.GetString(4))
                    tr1 = tcmd1.ExecuteReader
                    Do While tr1.Read
                        ' The quantity is read as a string and turned into an Integer by the +=
                        ' through Visual Basic's implicit conversion. Text that is not a number
                        ' throws and ends the report through the Catch.
                        issuedQty += tr1.GetString(0)
                    Loop
                    tr1.Close()
                    con1.Close()
                    ' total quantity from recieved sheet

                    con1.Open()
                    receivedQty = 0
                    ' Same key against the recieved table. When nothing matches, receivedQty stays
                    ' 0 and the whole issued amount counts as pending.
                    tstr1 = "select quantity from recieved where slipno=@slipno and osno=@osno and tno=@tno"


                    tcmd1 = New MySqlCommand(tstr1, con1)
                    tcmd1.Parameters.AddWithValue("@slipno", al(idxn))
                    tcmd1.Parameters.AddWithValue("@osno", tr.GetString(1))
                    tcmd1.Parameters.AddWithValue("@tno", tr.GetString(4))
                    tr1 = tcmd1.ExecuteReader
                    Do While tr1.Read
                        receivedQty += tr1.GetString(0)
                    Loop
                    tr1.Close()
                    con1.Close()
                    ' check condition
                    pendingQty = 0
                    ' Example: issued 8 and received 6 give 2, so the row is listed with pending
                    ' 2. Received 8 gives 0 and received 10 gives -2, and this mode lists neither
                    ' of them.
                    pendingQty = issuedQty - receivedQty
                    i = 0
                    If pendingQty > 0 Then
                        ' The item text is column 0 of the issueorder row. The subitems that
                        ' follow fill report columns 1 to 11 in the order the Excel export reads
                        ' them.
                        ListView1.Items.Add(tr.GetString(0))

                        ' Rows alternate blue and gray by list position. idx counts only the rows
                        ' actually added, so it matches the Items index used on the next lines.
                        If idx Mod 2 = 0 Then
                            ListView1.Items(idx).BackColor = Color.LightSkyBlue
                        Else
                            ListView1.Items(idx).BackColor = Color.LightGray
                        End If

                        ' Subitems 1 to 4 are the osno and issueorder columns 5, 2 and 9. GetValue
                        ' returns the raw column value, which is turned into text when added.
                        ListView1.Items(idx).SubItems.Add(tr.GetString(1))
                        ListView1.Items(idx).SubItems.Add(tr.GetString(5))
                        ListView1.Items(idx).SubItems.Add(tr.GetValue(2))
                        ListView1.Items(idx).SubItems.Add(tr.GetValue(9))

                        ' inserting quality design color remarks

                        con1.Open()
                        ' Looks up the sheetdetails entry for the same osno and tno and reads only
                        ' its first row. If there is none, Read returns False, the GetString call
                        ' below throws, and the Catch ends the report.
                        tstr = "select * from sheetdetails where osno=@osno and tno=@tno"
                        tcmd = New MySqlCommand(tstr, con1)
                        tcmd.Parameters.AddWithValue("@osno", tr.GetString(1))
                        tcmd.Parameters.AddWithValue("@tno", tr.GetString(4))
                        tr1 = tcmd.ExecuteReader

                        tr1.Read()

                        ' Subitems 5 to 7 come from sheetdetails columns 14, 2 and 4, read by
                        ' position like the issueorder columns.
                        ListView1.Items(idx).SubItems.Add(tr1.GetString(14))
                        ListView1.Items(idx).SubItems.Add(tr1.GetValue(2))
                        ListView1.Items(idx).SubItems.Add(tr1.GetString(4))

                        ' Subitem 8 is issueorder column 10, the same value passed to
                        ' calculateArea in the branches below.
                        ListView1.Items(idx).SubItems.Add(tr.GetString(10))
                        ' Column 6 holds a unit code. Each branch calls calculateArea with the
                        ' matching unit word, reads cAREA right after as this row's area, shows it
                        ' with the code letter and adds the number to Total_Area. Any other code
                        ' adds no area subitem, so the pending quantity and the last value each
                        ' move one column to the left.
                        If tr.GetString(6) = "M" Then
                            calculateArea(tr.GetValue(10), "Meter")
                            ListView1.Items(idx).SubItems.Add(cAREA & "  M")
                            Total_Area = Total_Area + Convert.ToDouble(cAREA)

                        ElseIf tr.GetString(6) = "F" Then
                            calculateArea(tr.GetValue(10), "Feet")
                            ListView1.Items(idx).SubItems.Add(cAREA & "  F")
                            Total_Area = Total_Area + Convert.ToDouble(cAREA)

                        ElseIf tr.GetString(6) = "Y" Then
                            calculateArea(tr.GetValue(10), "Yard")
                            ListView1.Items(idx).SubItems.Add(cAREA & "  Y")
                            Total_Area = Total_Area + Convert.ToDouble(cAREA)
                        End If


                        ' Subitem 10 is the pending quantity and subitem 11 is sheetdetails column
                        ' 6. The list shows subitem 11, but the Excel export copies only up to
                        ' subitem 10.
                        ListView1.Items(idx).SubItems.Add(pendingQty)
                        ListView1.Items(idx).SubItems.Add(tr1.GetString(6))


                        ' tr1 is closed before the close below because con1 carries a new reader
                        ' for the next issueorder row.
                        tr1.Close()
                        idx = idx + 1
                    End If
                    ' Runs whether or not the row qualified. For a row that did not qualify, con1
                    ' is already closed here, and closing a closed connection does nothing.
                    con1.Close()
                    For iq = 0 To i - 1
                        tr.Read()
                    Next

                Loop
                ' Closing tr frees con for the next slip's query.
                tr.Close()
            Next

            ' Trailer: a blank separator row with ten empty subitems, then a pink row. Both carry
            ' subitems up to index 10, so the Excel export can read SubItems(1) to SubItems(10) on
            ' them without running past the end.
            ListView1.Items.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ' Moves idx to the index the pink row is about to take.
            idx = idx + 1

            ListView1.Items.Add("")
            ListView1.Items(idx).BackColor = Color.LightPink
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ' The label goes in subitem 8 and the total in subitem 9, which is the column where
            ' data rows show their area. Example: listed areas 2.5, 4 and 1.5 give 8 here.
            ListView1.Items(idx).SubItems.Add("Total Area")
            ListView1.Items(idx).SubItems.Add(Total_Area)
            ListView1.Items(idx).SubItems.Add("")
        Catch ex As Exception
            ' The message does not include the exception text. ListView1 keeps every row added
            ' before the failure.
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
            ' Only the outer reader and con1 are closed here. con stays open, as the next fill
            ' method expects.
            If tr IsNot Nothing AndAlso Not tr.IsClosed Then tr.Close()
            con1.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same report limited to the osno in cmbosno. The slips come from issueorder lines with that
    ''' osno, and every nested query uses cmbosno.Text instead of the row's own column. Any non-zero
    ''' difference is listed, so a line with more received than issued appears with a negative
    ''' pending quantity. The area is shown without a unit letter.
    ''' </summary>
    Function Show_Data_Sel_OSNO() As Boolean
        Dim Total_Area As Double
        Dim tr As MySqlDataReader = Nothing
        ListView1.Items.Clear()
        Try
            ' =======================================================================================


            '     finding slip no from issue order 

            Dim cmd As MySqlCommand
            Dim r As MySqlDataReader

            Dim str As String

            str = "select distinct (slipno) from issueorder where osno=@osno"
            cmd = New MySqlCommand(str, con)
            ' cmbosno.Text is read again at each use, so the filter is whatever the box holds when
            ' Show runs. btnall_Click refuses an empty box before calling here.
            cmd.Parameters.AddWithValue("@osno", cmbosno.Text)
            r = cmd.ExecuteReader
            Dim al As New List(Of String)

            While r.Read
                al.Add(r.GetString(0))
            End While
            r.Close()

            '======================================================================================

            '  taking slip of list added
            Dim idx As Integer
            Dim idxn As Integer
            Dim tstr As String
            Dim tcmd As MySqlCommand

            Dim tstr1 As String
            Dim tcmd1 As MySqlCommand
            Dim tr1 As MySqlDataReader

            Dim pendingQty, issuedQty, receivedQty As Integer

            For idxn = 0 To al.Count - 1
                ' The per-slip query filters on osno as well, because the same slip number can
                ' hold lines for other osno values.
                tstr = "select * from issueorder where slipno=@slipno and osno=@osno"

                tcmd = New MySqlCommand(tstr, con)
                tcmd.Parameters.AddWithValue("@slipno", al(idxn))
                tcmd.Parameters.AddWithValue("@osno", cmbosno.Text)
                tr = tcmd.ExecuteReader

                ' Unlike the all-slips mode, there is no leftover counter loop here. Each pass
                ' handles exactly one issueorder line.
                Do While tr.Read
                    ' total quantity from issue order
                    con1.Open()
                    issuedQty = 0
                    tstr1 = "select quantity from issueorder where slipno=@slipno and osno=@osno and tno=@tno"
                    tcmd1 = New MySqlCommand(tstr1, con1)
                    tcmd1.Parameters.AddWithValue("@slipno", al(idxn))
                    tcmd1.Parameters.AddWithValue("@osno", cmbosno.Text)
                    tcmd1.Parameters.AddWithValue("@tno", tr.GetString(4))
                    tr1 = tcmd1.ExecuteReader
                    Do While tr1.Read
                        issuedQty += tr1.GetString(0)
                    Loop
                    tr1.Close()
                    con1.Close()
                    ' total quantity from recieved sheet

                    con1.Open()
                    receivedQty = 0
                    tstr1 = "select quantity from recieved where slipno=@slipno and osno=@osno and tno=@tno"
                    tcmd1 = New MySqlCommand(tstr1, con1)
                    tcmd1.Parameters.AddWithValue("@slipno", al(idxn))
                    tcmd1.Parameters.AddWithValue("@osno", cmbosno.Text)
                    tcmd1.Parameters.AddWithValue("@tno", tr.GetString(4))
                    tr1 = tcmd1.ExecuteReader
                    Do While tr1.Read
                        receivedQty += tr1.GetString(0)
                    Loop
                    tr1.Close()
                    con1.Close()
                    ' check condition
                    pendingQty = 0
                    pendingQty = issuedQty - receivedQty
                    ' <> 0 lists shortfalls and excesses alike. Example: issued 5 and received 7
                    ' give -2, and the row is listed with -2.
                    If pendingQty <> 0 Then
                        ListView1.Items.Add(tr.GetString(0))

                        If idx Mod 2 = 0 Then
                            ListView1.Items(idx).BackColor = Color.LightSkyBlue
                        Else
                            ListView1.Items(idx).BackColor = Color.LightGray
                        End If

                        ListView1.Items(idx).SubItems.Add(tr.GetString(1))
                        ListView1.Items(idx).SubItems.Add(tr.GetString(5))
                        ListView1.Items(idx).SubItems.Add(tr.GetValue(2))
                        ListView1.Items(idx).SubItems.Add(tr.GetValue(9))

                        ' inserting quality design color remarks

                        con1.Open()
                        tstr = "select * from sheetdetails where osno=@osno and tno=@tno"
                        tcmd = New MySqlCommand(tstr, con1)
                        tcmd.Parameters.AddWithValue("@osno", cmbosno.Text)
                        tcmd.Parameters.AddWithValue("@tno", tr.GetString(4))
                        tr1 = tcmd.ExecuteReader

                        tr1.Read()

                        ListView1.Items(idx).SubItems.Add(tr1.GetString(14))
                        ListView1.Items(idx).SubItems.Add(tr1.GetValue(2))
                        ListView1.Items(idx).SubItems.Add(tr1.GetString(4))

                        ListView1.Items(idx).SubItems.Add(tr.GetString(10))

                        ' cAREA is added with no unit letter, unlike the all-slips and date modes.
                        ' The unit is still chosen from column 6 of the issueorder row.
                        If tr.GetString(6) = "M" Then
                            calculateArea(tr.GetValue(10), "Meter")
                            ListView1.Items(idx).SubItems.Add(cAREA)
                            Total_Area = Total_Area + Convert.ToDouble(cAREA)
                        ElseIf tr.GetString(6) = "F" Then
                            calculateArea(tr.GetValue(10), "Feet")
                            ListView1.Items(idx).SubItems.Add(cAREA)
                            Total_Area = Total_Area + Convert.ToDouble(cAREA)
                        ElseIf tr.GetString(6) = "Y" Then
                            calculateArea(tr.GetValue(10), "Yard")
                            ListView1.Items(idx).SubItems.Add(cAREA)
                            Total_Area = Total_Area + Convert.ToDouble(cAREA)
                        End If
                        ListView1.Items(idx).SubItems.Add(pendingQty)
                        ' After this, subitem 11 holds sheetdetails column 6 when an area was
                        ' added. Without an area it sits at subitem 10, where the export will pick
                        ' it up.
                        ListView1.Items(idx).SubItems.Add(tr1.GetString(6))


                        tr1.Close()
                        idx = idx + 1
                    End If
                    con1.Close()

                Loop
                tr.Close()
            Next

            ' Same two trailer rows as the all-slips mode. Total_Area goes into subitem 9 of the
            ' pink row.
            ListView1.Items.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            idx = idx + 1

            ListView1.Items.Add("")
            ListView1.Items(idx).BackColor = Color.LightPink
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("Total Area")
            ListView1.Items(idx).SubItems.Add(Total_Area)
            ListView1.Items(idx).SubItems.Add("")

        Catch ex As Exception
            ' Same recovery as the all-slips mode: a message, then tr and con1 are closed, and con
            ' is left open.
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
            If tr IsNot Nothing AndAlso Not tr.IsClosed Then tr.Close()
            con1.Close()
        End Try

    End Function
    ''' <summary>
    ''' The same report for one id. An error in the first query goes up to the Show button handler;
    ''' errors while listing the slips are caught here.
    ''' </summary>
    Function Show_Data_Sel_id() As Boolean
        Dim idx As Integer
        Dim tname As String
        Dim Total_Area As Double
        ListView1.Items.Clear()
        ' =======================================================================================

        '     finding slip no from issue order 

        Dim cmd As MySqlCommand
        Dim r As MySqlDataReader

        Dim str As String

        '====================
        Dim al As New List(Of String)
        Dim osl As New List(Of String)


        '===================== 
        str = "select distinct (slipno),osno from issueorder where id=@id"

        cmd = New MySqlCommand(str, con)
        ' ComboBox1.Text is the id. btnall_Click refuses an empty box, but any other text is
        ' passed on as typed.
        cmd.Parameters.AddWithValue("@id", ComboBox1.Text)
        r = cmd.ExecuteReader
        While r.Read
            al.Add(r.GetString(0))
            osl.Add(r.GetString(1))

            ' tname keeps the osno of the last row read here; the loop below sets it to the osno
            ' read with each slip. If no row has this id, al stays empty and only the two trailer
            ' rows are added.
            tname = r.GetString(1)
        End While
        r.Close()

        '======================================================================================

        '  taking slip of list added
        Dim idxn As Integer
        Dim tstr As String
        Dim tcmd As MySqlCommand
        Dim tr As MySqlDataReader

        Dim tstr1 As String
        Dim tcmd1 As MySqlCommand
        Dim tr1 As MySqlDataReader

        Dim pendingQty, issuedQty, receivedQty As Integer
        Try
        For idxn = 0 To al.Count - 1
            tname = osl(idxn)
            ' This query filters on slip and osno only, not on id. It lists every issueorder line
            ' under that pair, including lines that carry a different id.
            tstr = "select * from issueorder where slipno=@slipno and osno=@osno"


            tcmd = New MySqlCommand(tstr, con)
            tcmd.Parameters.AddWithValue("@slipno", al(idxn))
            tcmd.Parameters.AddWithValue("@osno", tname)
            ' tr is declared without a value. If a failure comes before this point, it is still
            ' Nothing, which the Catch checks for.
            tr = tcmd.ExecuteReader
            Do While tr.Read
                ' total quantity from issue order
                con1.Open()
                issuedQty = 0
                tstr1 = "select quantity from issueorder where slipno=@slipno and osno=@osno and tno=@tno"


                tcmd1 = New MySqlCommand(tstr1, con1)
                tcmd1.Parameters.AddWithValue("@slipno", al(idxn))
                tcmd1.Parameters.AddWithValue("@osno", tname)
                tcmd1.Parameters.AddWithValue("@tno", tr.GetString(4))
                tr1 = tcmd1.ExecuteReader
                Do While tr1.Read
                    issuedQty += tr1.GetString(0)
                Loop
                tr1.Close()
                con1.Close()
                ' total quantity from recieved sheet

                con1.Open()
                receivedQty = 0
                tstr1 = "select quantity from recieved where slipno=@slipno and osno=@osno and tno=@tno"


                tcmd1 = New MySqlCommand(tstr1, con1)
                tcmd1.Parameters.AddWithValue("@slipno", al(idxn))
                tcmd1.Parameters.AddWithValue("@osno", tname)
                tcmd1.Parameters.AddWithValue("@tno", tr.GetString(4))
                tr1 = tcmd1.ExecuteReader
                Do While tr1.Read
                    receivedQty += tr1.GetString(0)
                Loop
                tr1.Close()
                con1.Close()
                ' check condition
                pendingQty = 0
                pendingQty = issuedQty - receivedQty
                ' Like the osno mode, any non-zero difference is listed, negative ones included.
                If pendingQty <> 0 Then
                    ListView1.Items.Add(tr.GetString(0))

                    If idx Mod 2 = 0 Then
                        ListView1.Items(idx).BackColor = Color.LightSkyBlue
                    Else
                        ListView1.Items(idx).BackColor = Color.LightGray
                    End If

                    ListView1.Items(idx).SubItems.Add(tr.GetString(1))
                    ListView1.Items(idx).SubItems.Add(tr.GetString(5))
                    ListView1.Items(idx).SubItems.Add(tr.GetValue(2))
                    ListView1.Items(idx).SubItems.Add(tr.GetValue(9))

                    ' inserting quality design color remarks

                    con1.Open()
                    tstr = "select * from sheetdetails where osno=@osno and tno=@tno"
                    tcmd = New MySqlCommand(tstr, con1)
                    tcmd.Parameters.AddWithValue("@osno", tname)
                    tcmd.Parameters.AddWithValue("@tno", tr.GetString(4))
                    tr1 = tcmd.ExecuteReader

                    tr1.Read()

                    ListView1.Items(idx).SubItems.Add(tr1.GetString(14))
                    ListView1.Items(idx).SubItems.Add(tr1.GetValue(2))
                    ListView1.Items(idx).SubItems.Add(tr1.GetString(4))

                    ListView1.Items(idx).SubItems.Add(tr.GetString(10))

                    ' As in the osno mode, cAREA is added with no unit letter, while Total_Area
                    ' still sums the plain values.
                    If tr.GetString(6) = "M" Then
                        calculateArea(tr.GetValue(10), "Meter")
                        ListView1.Items(idx).SubItems.Add(cAREA)
                        Total_Area = Total_Area + Convert.ToDouble(cAREA)
                    ElseIf tr.GetString(6) = "F" Then
                        calculateArea(tr.GetValue(10), "Feet")
                        ListView1.Items(idx).SubItems.Add(cAREA)
                        Total_Area = Total_Area + Convert.ToDouble(cAREA)
                    ElseIf tr.GetString(6) = "Y" Then
                        calculateArea(tr.GetValue(10), "Yard")
                        ListView1.Items(idx).SubItems.Add(cAREA)
                        Total_Area = Total_Area + Convert.ToDouble(cAREA)
                    End If

                    ListView1.Items(idx).SubItems.Add(pendingQty)
                    ListView1.Items(idx).SubItems.Add(tr1.GetString(6))


                    tr1.Close()
                    idx = idx + 1
                End If
                con1.Close()

            Loop
            tr.Close()
        Next

        ' Trailer rows as in the other modes. al is empty when no line has this id, and then these
        ' two rows are the whole list.
        ListView1.Items.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        idx = idx + 1

        ListView1.Items.Add("")
        ListView1.Items(idx).BackColor = Color.LightPink
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("")
        ListView1.Items(idx).SubItems.Add("Total Area")
        ListView1.Items(idx).SubItems.Add(Total_Area)
        ListView1.Items(idx).SubItems.Add("")
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
            ' The Catch covers only the slip loop and the trailer, as the summary above notes.
            If tr IsNot Nothing AndAlso Not tr.IsClosed Then tr.Close()
            con1.Close()
        End Try

    End Function
    ''' <summary>
    ''' Builds the report for the issueorder dates that CheckGreaterMonth accepts against
    ''' cmbdatupto. Three readers nest: the distinct dat values on con2, each date's slips and lines
    ''' on con, and the quantity and sheetdetails lookups on con1. Each nested reader needs its own
    ''' connection while the outer one is still open.
    ''' </summary>
    Function Show_Data_DateUpTo() As Boolean
        Dim Total_Area As Double
        Dim r2 As MySqlDataReader = Nothing
        ListView1.Items.Clear()
        Try

            ' =======================================================================================


            '     finding slip no from issue order ***************************

            Dim cmd1n, cmd As MySqlCommand
            Dim r1n, r1 As MySqlDataReader

            Dim str As String
            Dim str1n As String

            Dim idxn As Integer
            Dim alpn As List(Of String)
            ' con2 is opened here and closed at the end of the Try or in the Catch, so it must be
            ' closed on entry.
            con2.Open()
            ' With no order by, dates come back in the order the server returns them, and the
            ' report groups its rows by date in that order.
            str1n = "select distinct (dat) from issueorder"              'these are the month get inserted in issue order
            Dim idx, pendingQty, issuedQty, receivedQty As Integer
            Dim tstr As String
            Dim tcmd As MySqlCommand
            Dim tcmd1n As MySqlCommand
            Dim r3 As MySqlDataReader
            Dim tstr1n As String
            cmd1n = New MySqlCommand(str1n, con2)
            r1n = cmd1n.ExecuteReader

            While r1n.Read = True                                       'these are month
                ' A date is kept when CheckGreaterMonth(cmbdatupto.Text, dat) returns False; what
                ' counts as up to is decided inside CheckGreaterMonth. btnall_Click does not check
                ' this box, so an empty cmbdatupto is passed on as it is.
                If CheckGreaterMonth(cmbdatupto.Text, r1n.GetValue(0)) = False Then             'checking upto date greater than sellected month's data


                    alpn = New List(Of String)

                    '  taking slip of list added
                    str = "select distinct (slipno) from issueorder where dat=@dat"
                    cmd = New MySqlCommand(str, con)
                    cmd.Parameters.AddWithValue("@dat", CStr(r1n.GetValue(0)))
                    r1 = cmd.ExecuteReader
                    While r1.Read
                        alpn.Add(r1.GetString(0))
                    End While
                    r1.Close()
                    '======================================================================================
                    For idxn = 0 To alpn.Count - 1
                        ' Filtering on dat as well as slip keeps this pass to the current date's
                        ' lines. The quantity sums below carry no date filter, so they cover every
                        ' date for the slip, osno and tno.
                        tstr1n = "select * from issueorder where slipno=@slipno and dat=@dat"
                        tcmd1n = New MySqlCommand(tstr1n, con)
                        tcmd1n.Parameters.AddWithValue("@slipno", alpn(idxn))
                        tcmd1n.Parameters.AddWithValue("@dat", CStr(r1n.GetValue(0)))
                        r2 = tcmd1n.ExecuteReader
                        Do While r2.Read

                            ' total quantity from issue order
                            con1.Open()
                            issuedQty = 0
                            ' Example: a slip with 5 issued on one date and 3 on another, with the
                            ' same osno and tno, gives issuedQty 8 on both date passes whenever
                            ' both dates are kept.
                            tstr = "select quantity from issueorder where slipno=@slipno and osno=@osno and tno=@tno"
                            tcmd = New MySqlCommand(tstr, con1)
                            tcmd.Parameters.AddWithValue("@slipno", alpn(idxn))
                            tcmd.Parameters.AddWithValue("@osno", r2.GetString(1))
                            tcmd.Parameters.AddWithValue("@tno", r2.GetString(4))
                            r3 = tcmd.ExecuteReader
                            Do While r3.Read

                                issuedQty += r3.GetString(0)

                            Loop
                            r3.Close()
                            con1.Close()
                            ' total quantity from recieved sheet

                            con1.Open()
                            receivedQty = 0
                            tstr = "select quantity from recieved where slipno=@slipno and osno=@osno and tno=@tno"
                            tcmd = New MySqlCommand(tstr, con1)
                            tcmd.Parameters.AddWithValue("@slipno", alpn(idxn))
                            tcmd.Parameters.AddWithValue("@osno", r2.GetString(1))
                            tcmd.Parameters.AddWithValue("@tno", r2.GetString(4))
                            r3 = tcmd.ExecuteReader
                            Do While r3.Read

                                receivedQty += r3.GetString(0)

                            Loop
                            r3.Close()
                            con1.Close()
                            ' check condition
                            pendingQty = 0
                            pendingQty = issuedQty - receivedQty
                            ' Any non-zero difference is listed, as in the osno and id modes.
                            If pendingQty <> 0 Then
                                ListView1.Items.Add(r2.GetString(0))

                                If idx Mod 2 = 0 Then
                                    ListView1.Items(idx).BackColor = Color.LightSkyBlue
                                Else
                                    ListView1.Items(idx).BackColor = Color.LightGray
                                End If

                                ListView1.Items(idx).SubItems.Add(r2.GetString(1))
                                ListView1.Items(idx).SubItems.Add(r2.GetString(5))
                                ListView1.Items(idx).SubItems.Add(r2.GetValue(2))
                                ListView1.Items(idx).SubItems.Add(r2.GetValue(9))

                                ' inserting quality design color remarks

                                con1.Open()
                                tstr = "select * from sheetdetails where osno=@osno and tno=@tno"
                                tcmd = New MySqlCommand(tstr, con1)
                                tcmd.Parameters.AddWithValue("@osno", r2.GetString(1))
                                tcmd.Parameters.AddWithValue("@tno", r2.GetString(4))
                                r3 = tcmd.ExecuteReader

                                r3.Read()

                                ListView1.Items(idx).SubItems.Add(r3.GetString(14))
                                ListView1.Items(idx).SubItems.Add(r3.GetValue(2))
                                ListView1.Items(idx).SubItems.Add(r3.GetString(4))

                                ListView1.Items(idx).SubItems.Add(r2.GetString(10))

                                ' Unlike the osno and id modes, the area here is shown with its
                                ' unit letter, and the plain value goes into Total_Area.
                                If r2.GetString(6) = "M" Then
                                    calculateArea(r2.GetValue(10), "Meter")
                                    ListView1.Items(idx).SubItems.Add(cAREA & "  M")
                                    Total_Area = Total_Area + Convert.ToDouble(cAREA)

                                ElseIf r2.GetString(6) = "F" Then
                                    calculateArea(r2.GetValue(10), "Feet")
                                    ListView1.Items(idx).SubItems.Add(cAREA & "  F")
                                    Total_Area = Total_Area + Convert.ToDouble(cAREA)

                                ElseIf r2.GetString(6) = "Y" Then
                                    calculateArea(r2.GetValue(10), "Yard")
                                    ListView1.Items(idx).SubItems.Add(cAREA & "  Y")
                                    Total_Area = Total_Area + Convert.ToDouble(cAREA)

                                End If
                                ListView1.Items(idx).SubItems.Add(pendingQty)
                                ListView1.Items(idx).SubItems.Add(r3.GetString(6))


                                r3.Close()
                                idx = idx + 1
                            End If
                            con1.Close()
                        Loop
                        ' Closing r2 frees con for the next slip of the same date. r1n stays open
                        ' on con2 throughout.
                        r2.Close()
                    Next
                    alpn.Clear()
                End If
            End While
            r1n.Close()
            ' con2 is closed before the trailer rows, so a later call can open it again.
            con2.Close()

            ' Same trailer rows as the other modes, placed after the rows of every kept date.
            ListView1.Items.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            idx = idx + 1

            ListView1.Items.Add("")
            ListView1.Items(idx).BackColor = Color.LightPink
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("Total Area")
            ListView1.Items(idx).SubItems.Add(Total_Area)
            ListView1.Items(idx).SubItems.Add("")
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
            ' The Catch closes r2, con1 and con2, so each of them is closed again for the next
            ' call. con is left open.
            If r2 IsNot Nothing AndAlso Not r2.IsClosed Then r2.Close()
            con1.Close()
            con2.Close()
        End Try

    End Function
    ''' <summary>
    ''' Same three-level walk as the up-to mode. A date is kept only when CheckGreaterMonth returns
    ''' True both for (from date, dat) and for (dat, to date). The unit letters are kept on the
    ''' area, and any non-zero difference is listed.
    ''' </summary>
    Function Show_Data_DateFromToDate() As Boolean
        Dim Total_Area As Double
        Dim r2 As MySqlDataReader = Nothing
        ListView1.Items.Clear()
        Try
            ' =======================================================================================


            '     finding slip no from issue order ***************************

            Dim cmd1n, cmd As MySqlCommand
            Dim r1n, r1 As MySqlDataReader

            Dim str As String
            Dim str1n As String

            Dim idxn As Integer
            Dim alpn As List(Of String)

            ' con2 is opened here and closed at the end of the Try or in the Catch, so it must be
            ' closed on entry.
            con2.Open()
            str1n = "select distinct (dat) from issueorder"              'these are the month get inserted in issue order
            Dim idx, pendingQty, issuedQty, receivedQty As Integer
            Dim tstr As String
            Dim tcmd As MySqlCommand
            Dim tcmd1n As MySqlCommand
            Dim r3 As MySqlDataReader
            Dim tstr1n As String
            cmd1n = New MySqlCommand(str1n, con2)
            r1n = cmd1n.ExecuteReader

            While r1n.Read = True                                       'these are month

                '   CHECKING MONTH IS BETWEEN SELECTED FROM DATE AND TO DATE
                If CheckGreaterMonth(cmbfromdat.Text, r1n.GetValue(0)) = True And CheckGreaterMonth(r1n.GetValue(0), cmbtodat.Text) = True Then

                    alpn = New List(Of String)
                    '  taking slip of list added
                    str = "select distinct (slipno) from issueorder where dat=@dat"
                    cmd = New MySqlCommand(str, con)
                    cmd.Parameters.AddWithValue("@dat", CStr(r1n.GetValue(0)))
                    r1 = cmd.ExecuteReader
                    While r1.Read
                        alpn.Add(r1.GetString(0))
                    End While
                    r1.Close()
                    '======================================================================================
                    For idxn = 0 To alpn.Count - 1
                        ' As in the up-to mode, the line query is limited to the current date,
                        ' while the quantity sums below cover all dates.
                        tstr1n = "select * from issueorder where slipno=@slipno and dat=@dat"
                        tcmd1n = New MySqlCommand(tstr1n, con)
                        tcmd1n.Parameters.AddWithValue("@slipno", alpn(idxn))
                        tcmd1n.Parameters.AddWithValue("@dat", CStr(r1n.GetValue(0)))
                        r2 = tcmd1n.ExecuteReader
                        Do While r2.Read

                            ' total quantity from issue order
                            con1.Open()
                            issuedQty = 0
                            tstr = "select quantity from issueorder where slipno=@slipno and osno=@osno and tno=@tno"
                            tcmd = New MySqlCommand(tstr, con1)
                            tcmd.Parameters.AddWithValue("@slipno", alpn(idxn))
                            tcmd.Parameters.AddWithValue("@osno", r2.GetString(1))
                            tcmd.Parameters.AddWithValue("@tno", r2.GetString(4))
                            r3 = tcmd.ExecuteReader
                            Do While r3.Read

                                issuedQty += r3.GetString(0)

                            Loop
                            r3.Close()
                            con1.Close()
                            ' total quantity from recieved sheet

                            con1.Open()
                            receivedQty = 0
                            tstr = "select quantity from recieved where slipno=@slipno and osno=@osno and tno=@tno"
                            tcmd = New MySqlCommand(tstr, con1)
                            tcmd.Parameters.AddWithValue("@slipno", alpn(idxn))
                            tcmd.Parameters.AddWithValue("@osno", r2.GetString(1))
                            tcmd.Parameters.AddWithValue("@tno", r2.GetString(4))
                            r3 = tcmd.ExecuteReader
                            Do While r3.Read

                                receivedQty += r3.GetString(0)

                            Loop
                            r3.Close()
                            con1.Close()
                            ' check condition
                            pendingQty = 0
                            pendingQty = issuedQty - receivedQty
                            ' Example: issued 4 and received 4 give 0, and the line is skipped.
                            ' Issued 4 and received 1 give 3, and the line is listed.
                            If pendingQty <> 0 Then
                                ListView1.Items.Add(r2.GetString(0))

                                If idx Mod 2 = 0 Then
                                    ListView1.Items(idx).BackColor = Color.LightSkyBlue
                                Else
                                    ListView1.Items(idx).BackColor = Color.LightGray
                                End If

                                ListView1.Items(idx).SubItems.Add(r2.GetString(1))
                                ListView1.Items(idx).SubItems.Add(r2.GetString(5))
                                ListView1.Items(idx).SubItems.Add(r2.GetValue(2))
                                ListView1.Items(idx).SubItems.Add(r2.GetValue(9))

                                ' inserting quality design color remarks

                                con1.Open()
                                tstr = "select * from sheetdetails where osno=@osno and tno=@tno"
                                tcmd = New MySqlCommand(tstr, con1)
                                tcmd.Parameters.AddWithValue("@osno", r2.GetString(1))
                                tcmd.Parameters.AddWithValue("@tno", r2.GetString(4))
                                r3 = tcmd.ExecuteReader

                                r3.Read()

                                ListView1.Items(idx).SubItems.Add(r3.GetString(14))
                                ListView1.Items(idx).SubItems.Add(r3.GetValue(2))
                                ListView1.Items(idx).SubItems.Add(r3.GetString(4))

                                ListView1.Items(idx).SubItems.Add(r2.GetString(10))
                                ' Unit letter and area handling match the up-to mode. A code other
                                ' than M, F or Y adds no area subitem and nothing to the total.
                                If r2.GetString(6) = "M" Then
                                    calculateArea(r2.GetValue(10), "Meter")
                                    ListView1.Items(idx).SubItems.Add(cAREA & "  M")
                                    Total_Area = Total_Area + Convert.ToDouble(cAREA)


                                ElseIf r2.GetString(6) = "F" Then
                                    calculateArea(r2.GetValue(10), "Feet")
                                    ListView1.Items(idx).SubItems.Add(cAREA & "  F")
                                    Total_Area = Total_Area + Convert.ToDouble(cAREA)

                                ElseIf r2.GetString(6) = "Y" Then
                                    calculateArea(r2.GetValue(10), "Yard")
                                    ListView1.Items(idx).SubItems.Add(cAREA & "  Y")
                                    Total_Area = Total_Area + Convert.ToDouble(cAREA)

                                End If


                                ListView1.Items(idx).SubItems.Add(pendingQty)
                                ListView1.Items(idx).SubItems.Add(r3.GetString(6))


                                r3.Close()
                                idx = idx + 1
                            End If
                            con1.Close()
                        Loop
                        r2.Close()
                    Next
                    alpn.Clear()
                End If
            End While
            r1n.Close()
            con2.Close()

            ' Same trailer as the other modes. With no kept dates, these two rows are the whole
            ' list and the total is 0.
            ListView1.Items.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            idx = idx + 1

            ListView1.Items.Add("")
            ListView1.Items(idx).BackColor = Color.LightPink
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("")
            ListView1.Items(idx).SubItems.Add("Total Area")
            ListView1.Items(idx).SubItems.Add(Total_Area)
            ListView1.Items(idx).SubItems.Add("")
        Catch ex As Exception
            ' Same cleanup as the up-to mode: r2, con1 and con2 are closed, and con stays open.
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
            If r2 IsNot Nothing AndAlso Not r2.IsClosed Then r2.Close()
            con1.Close()
            con2.Close()
        End Try

    End Function
    ''' <summary>
    ''' Requires one of the five mode buttons, then calls the matching fill method. The osno and id
    ''' modes first refuse an empty box. Comparing a String to Nothing in Visual Basic treats
    ''' Nothing as an empty string, so a blank box is caught. The date modes pass their boxes on
    ''' unchecked, and the fill methods' Boolean results are not used.
    ''' </summary>
    Private Sub btnall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnall.Click
        If radallosno.Checked = False And radselectosno.Checked = False And RadioButton1.Checked = False And raddat.Checked = False And radfromdattodat.Checked = False Then
            MsgBox("Please select particular button for show data", MsgBoxStyle.Information, "Blank field")
            Exit Sub
        Else

            If radallosno.Checked = True Then
                Show_Data()
            ElseIf radselectosno.Checked = True Then
                If cmbosno.Text = Nothing Then
                    MsgBox("Please select Order Sheet Number", MsgBoxStyle.Information, "Blank Field")
                    Exit Sub
                Else
                    Show_Data_Sel_OSNO()
                End If
            ElseIf RadioButton1.Checked = True Then
                If ComboBox1.Text = Nothing Then
                    MsgBox("Please select Id", MsgBoxStyle.Information, "Blank Field")
                    Exit Sub
                Else
                    Show_Data_Sel_id()
                End If
            ElseIf raddat.Checked = True Then
                Show_Data_DateUpTo()
            ElseIf radfromdattodat.Checked = True Then
                Show_Data_DateFromToDate()
            End If
        End If

    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Fills cmbosno with each distinct osno in ascending order. The query runs before the Try, so
    ''' a failure in it reaches the form's Load handler instead of the message below.
    ''' </summary>
    Function Load_Order() As Boolean
        cmbosno.Items.Clear()
        Dim cmd As MySqlCommand
        Dim r As MySqlDataReader

        Dim str As String

        str = "select distinct (osno) from issueorder order by osno"


        cmd = New MySqlCommand(str, con)
        r = cmd.ExecuteReader

        Try

            Do While r.Read = True
                cmbosno.Items.Add(r.GetString(0))
            Loop

            ' The reader is closed on both paths because con must be free for Load_id, which runs
            ' next.
            r.Close()
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
            r.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same as Load_Order for ids, and also adds each id to ComboBox1's auto-complete source. That
    ''' source is not cleared first, so calling this again would add every id a second time.
    ''' </summary>
    Function Load_id() As Boolean
        ComboBox1.Items.Clear()
        Dim cmd As MySqlCommand
        Dim r As MySqlDataReader

        Dim str As String

        str = "select distinct (id) from issueorder order by id"


        cmd = New MySqlCommand(str, con)
        r = cmd.ExecuteReader

        Try

            Do While r.Read = True
                ComboBox1.Items.Add(r.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(r.GetString(0))

            Loop

            r.Close()
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
            r.Close()
        End Try
    End Function
    ''' <summary>
    ''' Both lists read through con, which must already be open when the form loads. Load_Order
    ''' closes its reader before Load_id opens another on the same connection.
    ''' </summary>
    Private Sub OrderNotRecoeved_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Load_Order()
        Load_id()

    End Sub

    ''' <summary>
    ''' Enables the osno picker and disables the date pickers. It runs on both checking and
    ''' unchecking, does not look at Checked, and leaves ComboBox1 alone.
    ''' </summary>
    Private Sub radselectosno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radselectosno.CheckedChanged
        cmbosno.Enabled = True
        Label2.Enabled = True

        Label6.Enabled = False
        cmbdatupto.Enabled = False

        Label4.Enabled = False
        Label5.Enabled = False
        cmbfromdat.Enabled = False
        cmbtodat.Enabled = False
    End Sub

    ''' <summary>
    ''' Disables every filter box, since the all-slips mode takes no input. Like the other handlers,
    ''' it ignores Checked and does not touch ComboBox1.
    ''' </summary>
    Private Sub radallosno_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radallosno.CheckedChanged
        cmbosno.Enabled = False
        Label2.Enabled = False
        Label6.Enabled = False
        cmbdatupto.Enabled = False

        Label4.Enabled = False
        Label5.Enabled = False
        cmbfromdat.Enabled = False
        cmbtodat.Enabled = False
    End Sub


    ''' <summary>
    ''' Starts Excel through COM interop and opens the template from the program's Common Files
    ''' folder. It writes a title into row 6, column 1, then copies each list item from row 9 down:
    ''' a running number in column 1, the item text in column 2, and subitems 1 to 10 in columns 3
    ''' to 12. Excel is made visible before the save, so the user keeps the open workbook, and the
    ''' copy is saved in XL_report under a time-stamped name.
    ''' </summary>
    Function Report_To_Excel_AllRecord() As Boolean
        Try
            If ListView1.Items.Count = 0 Then
                MsgBox("There are no item in list", MsgBoxStyle.Information, "Blank List")
                ' Exit Function with no value assigned returns False. btnexcel_Click ignores the
                ' result either way.
                Exit Function
            Else
                Dim idx As Integer = 0

                Dim oXL As Microsoft.Office.Interop.Excel.Application
                Dim oWB As Microsoft.Office.Interop.Excel.Workbook
                Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
                Dim i As Integer
                Dim mrow As Integer
                ' Start Excel and get Application object.
                oXL = New Microsoft.Office.Interop.Excel.Application
                ' Open the report template.
                oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Allordersummery.xls")
                ' oXL.Worksheets refers to the active workbook, which is the template just opened,
                ' so the sheet is found there by name.
                oSheet = oXL.Worksheets("sheet1")


                'Change cell values.
                oSheet.Cells(6, 1) = "All Order Not Recieved"

                mrow = 9

                For i = 0 To ListView1.Items.Count - 1

                    oSheet.Cells(mrow, 1) = i + 1
                    ' The leading apostrophe makes Excel store the cell as text, so values such as
                    ' numbers with leading zeros are not reformatted. The same applies to columns
                    ' 6 and 7.
                    oSheet.Cells(mrow, 2) = "'" & ListView1.Items(i).Text
                    oSheet.Cells(mrow, 3) = ListView1.Items(i).SubItems(1).Text
                    oSheet.Cells(mrow, 4) = ListView1.Items(i).SubItems(2).Text
                    oSheet.Cells(mrow, 5) = ListView1.Items(i).SubItems(3).Text
                    oSheet.Cells(mrow, 6) = "'" & ListView1.Items(i).SubItems(4).Text
                    oSheet.Cells(mrow, 7) = "'" & ListView1.Items(i).SubItems(5).Text
                    oSheet.Cells(mrow, 8) = ListView1.Items(i).SubItems(6).Text
                    oSheet.Cells(mrow, 9) = ListView1.Items(i).SubItems(7).Text
                    oSheet.Cells(mrow, 10) = ListView1.Items(i).SubItems(8).Text
                    oSheet.Cells(mrow, 11) = ListView1.Items(i).SubItems(9).Text
                    ' SubItems(10) is read for every item. Data rows have 11 or 12 entries, and
                    ' trailer rows have exactly 11, so this index is always present.
                    oSheet.Cells(mrow, 12) = ListView1.Items(i).SubItems(10).Text

                    mrow = mrow + 1
                Next
                ' After the loop, mrow is one past the last written row. The last two rows are the
                ' blank and pink trailer rows, and their running numbers are cleared. Example:
                ' three data rows fill rows 9 to 13, mrow ends at 14, and the cells at rows 13 and
                ' 12 are emptied.
                oSheet.Cells((mrow - 1), 1) = ""
                oSheet.Cells((mrow - 2), 1) = ""

                oXL.Application.Visible = True
                Try
                    ' The COM objects are released only when SaveAs succeeds. On failure, the
                    ' empty Catch ends the method silently and the workbook stays open in Excel.
                    oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\Allordersummery_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
                    releaseObject(oXL)
                    releaseObject(oWB)
                    releaseObject(oSheet)
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' ReleaseComObject drops the runtime wrapper's hold on the Excel object, and Excel keeps
    ''' running because it was made visible. obj is passed ByVal, so setting it to Nothing clears
    ''' only this copy. GC.Collect in Finally runs whether or not the release threw.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Same export as the all-slips one apart from the title in row 6. btnexcel_Click also uses it
    ''' for the id mode, so id exports carry this title and the same template and file name prefix.
    ''' </summary>
    Function Report_To_Excel_SelectOSNO() As Boolean

        Try
            If ListView1.Items.Count = 0 Then
                MsgBox("There are no item in list", MsgBoxStyle.Information, "Blank List")
                Exit Function
            Else
                Dim idx As Integer = 0

                Dim oXL As Microsoft.Office.Interop.Excel.Application
                Dim oWB As Microsoft.Office.Interop.Excel.Workbook
                Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
                Dim i As Integer
                Dim mrow As Integer
                ' Start Excel and get Application object.
                oXL = New Microsoft.Office.Interop.Excel.Application
                ' Open the report template.
                oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Allordersummery.xls")
                oSheet = oXL.Worksheets("sheet1")


                'Change cell values.
                oSheet.Cells(6, 1) = "Selected Order Not Recieved"

                mrow = 9

                For i = 0 To ListView1.Items.Count - 1

                    oSheet.Cells(mrow, 1) = i + 1
                    oSheet.Cells(mrow, 2) = "'" & ListView1.Items(i).Text
                    oSheet.Cells(mrow, 3) = ListView1.Items(i).SubItems(1).Text
                    oSheet.Cells(mrow, 4) = ListView1.Items(i).SubItems(2).Text
                    oSheet.Cells(mrow, 5) = ListView1.Items(i).SubItems(3).Text
                    oSheet.Cells(mrow, 6) = "'" & ListView1.Items(i).SubItems(4).Text
                    oSheet.Cells(mrow, 7) = "'" & ListView1.Items(i).SubItems(5).Text
                    oSheet.Cells(mrow, 8) = ListView1.Items(i).SubItems(6).Text
                    oSheet.Cells(mrow, 9) = ListView1.Items(i).SubItems(7).Text
                    oSheet.Cells(mrow, 10) = ListView1.Items(i).SubItems(8).Text
                    oSheet.Cells(mrow, 11) = ListView1.Items(i).SubItems(9).Text
                    oSheet.Cells(mrow, 12) = ListView1.Items(i).SubItems(10).Text

                    mrow = mrow + 1
                Next
                ' Clears the running numbers of the two trailer rows, as in the all-slips export.
                oSheet.Cells((mrow - 1), 1) = ""
                oSheet.Cells((mrow - 2), 1) = ""

                oXL.Application.Visible = True
                Try
                    ' Saved under the same Allordersummery prefix as the all-slips export. Only
                    ' the time stamp separates the files.
                    oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\Allordersummery_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
                    releaseObject(oXL)
                    releaseObject(oWB)
                    releaseObject(oSheet)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
        End Try

    End Function
    ''' <summary>
    ''' Uses its own template and adds a date-limit label in row 7, column 2 from cmbdatupto. Column
    ''' 4 (subitem 2) is also written as text here, which the first two exports do not do.
    ''' </summary>
    Function Report_To_Excel_DateUPTO() As Boolean
        Try
            If ListView1.Items.Count = 0 Then
                MsgBox("There are no item in list", MsgBoxStyle.Information, "Blank List")
                Exit Function
            Else
                Dim idx As Integer = 0

                Dim oXL As Microsoft.Office.Interop.Excel.Application
                Dim oWB As Microsoft.Office.Interop.Excel.Workbook
                Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
                Dim i As Integer
                Dim mrow As Integer
                ' Start Excel and get Application object.
                oXL = New Microsoft.Office.Interop.Excel.Application
                ' Open the report template.
                oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\AllordersummeryDateupTo.xls")
                oSheet = oXL.Worksheets("sheet1")


                'Change cell values.
                oSheet.Cells(6, 1) = "Order Not Recieved Up To date"
                ' The label is taken from the box as it is now, so changing cmbdatupto after Show
                ' makes the heading differ from the listed data.
                oSheet.Cells(7, 2) = "Date Up To " & cmbdatupto.Text

                mrow = 9

                For i = 0 To ListView1.Items.Count - 1

                    oSheet.Cells(mrow, 1) = i + 1
                    oSheet.Cells(mrow, 2) = "'" & ListView1.Items(i).Text
                    oSheet.Cells(mrow, 3) = ListView1.Items(i).SubItems(1).Text
                    oSheet.Cells(mrow, 4) = "'" & ListView1.Items(i).SubItems(2).Text
                    oSheet.Cells(mrow, 5) = ListView1.Items(i).SubItems(3).Text
                    oSheet.Cells(mrow, 6) = "'" & ListView1.Items(i).SubItems(4).Text
                    oSheet.Cells(mrow, 7) = "'" & ListView1.Items(i).SubItems(5).Text
                    oSheet.Cells(mrow, 8) = ListView1.Items(i).SubItems(6).Text
                    oSheet.Cells(mrow, 9) = ListView1.Items(i).SubItems(7).Text
                    oSheet.Cells(mrow, 10) = ListView1.Items(i).SubItems(8).Text
                    oSheet.Cells(mrow, 11) = ListView1.Items(i).SubItems(9).Text
                    oSheet.Cells(mrow, 12) = ListView1.Items(i).SubItems(10).Text

                    mrow = mrow + 1
                Next
                oSheet.Cells((mrow - 1), 1) = ""
                oSheet.Cells((mrow - 2), 1) = ""

                oXL.Application.Visible = True
                Try
                    ' As in the other exports, objects are released only after a successful save.
                    oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\AllordersummeryDateupTo_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
                    releaseObject(oXL)
                    releaseObject(oWB)
                    releaseObject(oSheet)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception
            MsgBox("Error while reading data", MsgBoxStyle.Information, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Same layout as the up-to export, with a from-to label in row 7, column 2. This method has no
    ''' Try, so an exception from Excel, the template or the save reaches btnexcel_Click, which has
    ''' no handler either.
    ''' </summary>
    Function Report_To_Excel_FromDateTODate() As Boolean

        If ListView1.Items.Count = 0 Then
            MsgBox("There are no item in list", MsgBoxStyle.Information, "Blank List")
            Exit Function
        Else
            Dim idx As Integer = 0

            Dim oXL As Microsoft.Office.Interop.Excel.Application
            Dim oWB As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim i As Integer
            Dim mrow As Integer
            ' Start Excel and get Application object.
            oXL = New Microsoft.Office.Interop.Excel.Application
            ' Open the report template.
            oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\AllordersummeryFromDateToDate.xls")
            oSheet = oXL.Worksheets("sheet1")


            'Change cell values.
            oSheet.Cells(6, 1) = "Order Not Recieved"
            oSheet.Cells(7, 2) = "From Date " & cmbfromdat.Text & " To Date " & cmbtodat.Text

            mrow = 9

            For i = 0 To ListView1.Items.Count - 1

                oSheet.Cells(mrow, 1) = i + 1
                oSheet.Cells(mrow, 2) = "'" & ListView1.Items(i).Text
                oSheet.Cells(mrow, 3) = ListView1.Items(i).SubItems(1).Text
                oSheet.Cells(mrow, 4) = "'" & ListView1.Items(i).SubItems(2).Text
                oSheet.Cells(mrow, 5) = ListView1.Items(i).SubItems(3).Text
                oSheet.Cells(mrow, 6) = "'" & ListView1.Items(i).SubItems(4).Text
                oSheet.Cells(mrow, 7) = "'" & ListView1.Items(i).SubItems(5).Text
                oSheet.Cells(mrow, 8) = ListView1.Items(i).SubItems(6).Text
                oSheet.Cells(mrow, 9) = ListView1.Items(i).SubItems(7).Text
                oSheet.Cells(mrow, 10) = ListView1.Items(i).SubItems(8).Text
                oSheet.Cells(mrow, 11) = ListView1.Items(i).SubItems(9).Text
                oSheet.Cells(mrow, 12) = ListView1.Items(i).SubItems(10).Text

                mrow = mrow + 1
            Next
            oSheet.Cells((mrow - 1), 1) = ""
            ' Clears the running numbers of the trailer rows, as in the other exports.
            oSheet.Cells((mrow - 2), 1) = ""

            oXL.Application.Visible = True
            Try
                ' An exception here is swallowed by the empty Catch, and the COM objects are then
                ' not released.
                oWB.SaveAs(Application.StartupPath & "\Common Files\XL_report\AllordersummeryFromDateToDate_" & Format(Date.Now, "d_M_yyyy_H_m_s"))
                releaseObject(oXL)
                releaseObject(oWB)
                releaseObject(oSheet)
            Catch ex As Exception
            End Try
        End If

    End Function
    ''' <summary>
    ''' Chooses the export from the mode button checked now, not from the mode that filled the list.
    ''' The id mode uses the selected-osno export, and every export writes whatever ListView1
    ''' currently holds.
    ''' </summary>
    Private Sub btnexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexcel.Click
        If radallosno.Checked = False And radselectosno.Checked = False And RadioButton1.Checked = False And raddat.Checked = False And radfromdattodat.Checked = False Then
            MsgBox("Please select particular button for send data into Excel", MsgBoxStyle.Information, "Blank field")
            Exit Sub
        Else

            If radallosno.Checked = True Then
                Report_To_Excel_AllRecord()
            ElseIf radselectosno.Checked = True Then
                Report_To_Excel_SelectOSNO()
            ElseIf RadioButton1.Checked = True Then
                Report_To_Excel_SelectOSNO()
            ElseIf raddat.Checked = True Then
                Report_To_Excel_DateUPTO()
            ElseIf radfromdattodat.Checked = True Then
                Report_To_Excel_FromDateTODate()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables only the up-to date picker and its label and disables the osno and range controls.
    ''' It runs on uncheck as well, without looking at Checked.
    ''' </summary>
    Private Sub raddat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles raddat.CheckedChanged
        cmbosno.Enabled = False
        Label2.Enabled = False

        Label6.Enabled = True
        cmbdatupto.Enabled = True

        Label4.Enabled = False
        Label5.Enabled = False
        cmbfromdat.Enabled = False
        cmbtodat.Enabled = False
    End Sub

    ''' <summary>
    ''' Enables the from and to pickers and disables the up-to and osno controls. Like the others,
    ''' it ignores Checked and does not change ComboBox1.
    ''' </summary>
    Private Sub radfromdattodat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radfromdattodat.CheckedChanged
        Label4.Enabled = True
        Label5.Enabled = True
        cmbfromdat.Enabled = True
        cmbtodat.Enabled = True

        Label6.Enabled = False
        cmbdatupto.Enabled = False
        cmbosno.Enabled = False
        Label2.Enabled = False
    End Sub

    ''' <summary>
    ''' The only mode handler that looks at Checked. It shows and enables the id box while this mode
    ''' is checked and hides it otherwise, because the other handlers never touch ComboBox1.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        If RadioButton1.Checked = True Then
            ComboBox1.Visible = True
            ComboBox1.Enabled = True
        Else
            ComboBox1.Visible = False
            ComboBox1.Enabled = False
        End If
    End Sub


End Class
