' Fills ListView1 with a report of one finishing type and can copy it into an Excel template. The
' type picked in cmbfinishingtype is looked up in finishingtype to get a table-name suffix, and
' each loader reads the table named Finishing plus that suffix. It keeps rows whose fourth column
' is nonzero and fills the stock cells from the first matching rawstock row, or else from the
' first matching finishedstock row. The report button runs one of four loaders according to the
' checked radio button. The Excel button runs the matching export, and every loader ends the list
' with a blank row and a Total Pcs row.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
''' <summary>
''' Every list row holds thirteen cells: the item text plus twelve subitems. In order they are
''' finishing columns 2, 1, 0 and 7, then stock columns 2, 3 and 5, a length, stock column 6, an
''' area with its unit, and finishing columns 6, 16 and 5. The exports read SubItems(0) through
''' SubItems(12), so a loader that adds or drops a cell has to be matched by a change in all four
''' exports.
''' </summary>
Public Class FinishingBalance
    ''' <summary>
    ''' Form-level match flag, used only by the two date-based loaders, which reset it for each kept
    ''' row and set it when rawstock has a match. The all-rows and by-id loaders declare a local
    ''' found that hides this field.
    ''' </summary>
    Dim found As Boolean = False
    Private Sub FinishingBalance_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs once when the form opens; cmbfinishingtype_SelectedIndexChanged turns the report
        ' radio buttons on once a type is picked from this list.
        load_Finishing()
    End Sub
    'load type of finishing
    Function load_Finishing() As Boolean
        ' Adds the first column of every finishingtype row to cmbfinishingtype without clearing it
        ' first, so a second call would list every type twice. The command runs on con, which
        ' nothing here opens, so con has to be open already. No result is assigned, so the
        ' Function returns False, and the Load handler ignores it.
        Dim cmd As MySqlCommand
        Dim read As MySqlDataReader
        Dim query As String
        query = "select * from finishingtype"
        cmd = New MySqlCommand(query, con)
        read = cmd.ExecuteReader
        While read.Read = True
            cmbfinishingtype.Items.Add(read.GetString(0))
        End While
        ' Closing the reader frees con, because a MySQL connection carries only one open reader at
        ' a time, and every loader later runs its table-name query on con.
        read.Close()
    End Function
    'get all finishing balance
    Function load_FinishingData() As Boolean
        ' Lists every kept row of the chosen type's Finishing table. The table-name reader stays
        ' open on con until the end because its value is used to build the main query. For that
        ' reason the main rows are read on con2 and each stock lookup runs on con1, since one
        ' connection cannot hold two open readers.
        ListView1.Items.Clear()
        ' In Visual Basic a string compared with Nothing is also equal when it is empty, so a
        ' blank combo text takes this branch and leaves the just-cleared list empty.
        If cmbfinishingtype.Text = Nothing Then
            MsgBox("There are no item selected", MsgBoxStyle.Information, "Blank List")
        Else
            ListView1.Items.Clear()
            Dim cmd1 As MySqlCommand
            Dim read1 As MySqlDataReader
            Dim cmd As MySqlCommand
            Dim read As MySqlDataReader
            Dim query1 As String
            Dim query As String


            query1 = "select tablename from finishingtype where finishingname=@finishingname"
            cmd = New MySqlCommand(query1, con)
            cmd.Parameters.AddWithValue("@finishingname", cmbfinishingtype.Text)
            read = cmd.ExecuteReader
            ' Only the first matching finishingtype row is read; its first column is the suffix
            ' appended to Finishing to name the table, so a suffix S gives the query select * from
            ' FinishingS.
            read.Read()
            ' i is the index of the list row being filled and j counts kept rows for the Total Pcs
            ' line. Both start at 0 and rise together, so after the loop i equals the number of
            ' data rows.
            Dim i, j As Integer
            ' con2 is opened here and closed only after the loop, so it must be closed on entry; a
            ' second Open on an open MySqlConnection throws.
            con2.Open()
            Dim found As Boolean = False
            query = "select * from Finishing" & read.GetString(0) & ""
            cmd1 = New MySqlCommand(query, con2)
            read1 = cmd1.ExecuteReader


            While read1.Read
                ' Rows whose fourth column is zero are skipped entirely: they get no list row and
                ' are not counted in j.
                If read1.GetValue(3) <> 0 Then
                    found = False
                    ' The item text is finishing column 2, which is also the baleno sent to both
                    ' stock lookups; column 0 is the osno sent with it.
                    ListView1.Items.Add(read1.GetString(2))
                    ListView1.Items(i).SubItems.Add(read1.GetString(1))
                    ListView1.Items(i).SubItems.Add(read1.GetString(0))
                    ListView1.Items(i).SubItems.Add(read1.GetString(7))
                    ' Close then Open leaves con1 open whatever state an earlier pass left it in,
                    ' since Close on a closed connection does nothing. If either call throws, the
                    ' Catch tries Open once more, this time without a handler.
                    Try
                        con1.Close()
                        con1.Open()
                    Catch ex As Exception
                        con1.Open()
                    End Try


                    Dim cmd3 As MySqlCommand
                    Dim read3 As MySqlDataReader
                    Dim query3 As String
                    ' The lookup matches on both osno and baleno. Exit While at the end of the
                    ' loop makes it read only the first rawstock row even when several rows match.
                    query3 = "select * from rawstock where osno=@osno and baleno=@baleno"
                    cmd3 = New MySqlCommand(query3, con1)
                    cmd3.Parameters.AddWithValue("@osno", read1.GetString(0))
                    cmd3.Parameters.AddWithValue("@baleno", read1.GetString(2))
                    read3 = cmd3.ExecuteReader
                    While read3.Read
                        ' found marks that rawstock supplied the stock cells, which skips the
                        ' finishedstock lookup after this loop.
                        found = True
                        ListView1.Items(i).SubItems.Add(read3.GetString(2))
                        ListView1.Items(i).SubItems.Add(read3.GetString(3))
                        ListView1.Items(i).SubItems.Add(read3.GetString(5))
                        ' For the type text BINDING the length comes from the stock row's column 4
                        ' and the unit letter from its column 8. Any other type takes the length
                        ' from finishing column 10 and the unit letter from finishing column 4.
                        If cmbfinishingtype.Text = "BINDING" Then
                            ListView1.Items(i).SubItems.Add(read3.GetString(4))
                        Else
                            ListView1.Items(i).SubItems.Add(read1.GetString(10))
                        End If
                        ListView1.Items(i).SubItems.Add(read3.GetString(6))
                        If cmbfinishingtype.Text = "BINDING" Then
                            ' Unit letter M gives Meter, F gives Feet, and anything else,
                            ' including an empty value, gives Yard. calculateArea gets the length
                            ' text and the unit name, and cAREA is read right after it, so the two
                            ' calls must stay paired; a cAREA of 3.5 shows as "3.50  Meter", with
                            ' two spaces before the unit.
                            If read3.GetString(8) = "M" Then
                                calculateArea(read3.GetString(4), "Meter")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                            ElseIf read3.GetString(8) = "F" Then
                                calculateArea(read3.GetString(4), "Feet")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                            Else
                                calculateArea(read3.GetString(4), "Yard")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                            End If
                        Else
                            If read1.GetString(4) = "M" Then
                                calculateArea(read1.GetString(10), "Meter")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                            ElseIf read1.GetString(4) = "F" Then
                                calculateArea(read1.GetString(10), "Feet")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                            Else
                                calculateArea(read1.GetString(10), "Yard")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                            End If
                        End If
                        Exit While
                    End While
                    read3.Close()
                    ' con1 is closed after every rawstock lookup and reopened below only when
                    ' finishedstock is needed, so it is closed again by the time the next
                    ' finishing row reaches the Close-then-Open step.
                    con1.Close()
                    ' Only when rawstock had no match is finishedstock searched with the same osno
                    ' and baleno. Its first matching row fills the same seven cells, in the same
                    ' order and with the same BINDING and unit rules.
                    If found = False Then
                        con1.Open()
                        Dim cmd6 As MySqlCommand
                        Dim read6 As MySqlDataReader
                        Dim query6 As String
                        query6 = "select * from finishedstock where osno=@osno and baleno=@baleno"
                        cmd6 = New MySqlCommand(query6, con1)
                        cmd6.Parameters.AddWithValue("@osno", read1.GetString(0))
                        cmd6.Parameters.AddWithValue("@baleno", read1.GetString(2))
                        read6 = cmd6.ExecuteReader
                        While read6.Read
                            found = True
                            ListView1.Items(i).SubItems.Add(read6.GetString(2))
                            ListView1.Items(i).SubItems.Add(read6.GetString(3))
                            ListView1.Items(i).SubItems.Add(read6.GetString(5))

                            If cmbfinishingtype.Text = "BINDING" Then
                                ListView1.Items(i).SubItems.Add(read6.GetString(4))
                            Else
                                ListView1.Items(i).SubItems.Add(read1.GetString(10))
                            End If
                            ListView1.Items(i).SubItems.Add(read6.GetString(6))
                            If cmbfinishingtype.Text = "BINDING" Then
                                If read6.GetString(8) = "M" Then
                                    calculateArea(read6.GetString(4), "Meter")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                                ElseIf read6.GetString(8) = "F" Then
                                    calculateArea(read6.GetString(4), "Feet")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                                Else
                                    calculateArea(read6.GetString(4), "Yard")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                                End If
                            Else
                                If read1.GetString(4) = "M" Then
                                    calculateArea(read1.GetString(10), "Meter")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                                ElseIf read1.GetString(4) = "F" Then
                                    calculateArea(read1.GetString(10), "Feet")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                                Else
                                    calculateArea(read1.GetString(10), "Yard")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                                End If
                            End If
                            Exit While
                        End While
                        read6.Close()
                        con1.Close()
                    End If
                    ' The last three cells come from the finishing row whichever stock table
                    ' matched, closing the thirteen-cell layout.
                    ListView1.Items(i).SubItems.Add(read1.GetString(6))
                    ListView1.Items(i).SubItems.Add(read1.GetString(16))
                    ListView1.Items(i).SubItems.Add(read1.GetString(5))
                    ' j and i rise only for rows that pass the zero test, so j ends as the number
                    ' of kept rows.
                    j += 1
                    i += 1
                End If
            End While
            ' Closing read at the end frees con for the next load or for the table-name query in
            ' radid_CheckedChanged.
            con2.Close()
            read1.Close()
            read.Close()

            ' total pcs
            ListView1.Items.Add("")
            ' The blank separator row is addressed at index i, which equals the data-row count
            ' because the list was cleared before filling. With three kept rows, for example, the
            ' blank row is index 3 and the total row index 4.
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            i += 1
            ListView1.Items.Add("")
            ' The total row is tinted, holds Total Pcs in its second cell and j in its third, and
            ' its ten empty subitems keep it at thirteen cells for the export.
            ListView1.Items(i).BackColor = Color.LightSkyBlue
            ListView1.Items(i).SubItems.Add("Total Pcs")
            ListView1.Items(i).SubItems.Add(j)
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
        End If
    End Function
    'get finishing balance by id
    Function load_FinishingDataByID() As Boolean
        ' Uses the same lookups and row layout as load_FinishingData, but limits the Finishing
        ' table query to one id taken from cmbid, whose items radid_CheckedChanged filled from
        ' that same table. On a blank type or id it leaves through Exit Function with the list
        ' cleared.
        ListView1.Items.Clear()
        If cmbfinishingtype.Text = Nothing Then
            MsgBox("There are no item selected", MsgBoxStyle.Information, "Blank List")
            Exit Function
        End If
        ' A blank id stops here; cmbid is shown only while radid is checked.
        If cmbid.Text = Nothing Then
            MsgBox("There are no id selected", MsgBoxStyle.Information, "Blank List")
            Exit Function
        End If
        Dim found As Boolean = False
        ListView1.Items.Clear()
        Dim cmd1 As MySqlCommand
        Dim read1 As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim read As MySqlDataReader
        Dim query1 As String
        Dim query As String

        query1 = "select tablename from finishingtype where finishingname=@finishingname"
        cmd = New MySqlCommand(query1, con)
        cmd.Parameters.AddWithValue("@finishingname", cmbfinishingtype.Text)
        read = cmd.ExecuteReader
        read.Read()

        Dim i, j As Integer

        con2.Open()

        ' The suffix is concatenated into the table name, while the id value goes in as the @id
        ' parameter.
        query = "select * from Finishing" & read.GetString(0) & " where id=@id"
        cmd1 = New MySqlCommand(query, con2)
        cmd1.Parameters.AddWithValue("@id", cmbid.Text)
        read1 = cmd1.ExecuteReader

        While read1.Read

            If read1.GetValue(3) <> 0 Then
                found = False
                ListView1.Items.Add(read1.GetString(2))
                ListView1.Items(i).SubItems.Add(read1.GetString(1))
                ListView1.Items(i).SubItems.Add(read1.GetString(0))
                ListView1.Items(i).SubItems.Add(read1.GetString(7))


                ' con1 is opened directly, without the Close-then-Open step used in
                ' load_FinishingData, so it must be closed on entry. The Finally in
                ' radid_CheckedChanged and the Close calls at the end of each pass here leave it
                ' closed.
                con1.Open()


                Dim cmd3 As MySqlCommand
                Dim read3 As MySqlDataReader
                Dim query3 As String
                query3 = "select * from rawstock where osno=@osno and baleno=@baleno"
                cmd3 = New MySqlCommand(query3, con1)
                cmd3.Parameters.AddWithValue("@osno", read1.GetString(0))
                cmd3.Parameters.AddWithValue("@baleno", read1.GetString(2))
                read3 = cmd3.ExecuteReader
                While read3.Read
                    found = True
                    ListView1.Items(i).SubItems.Add(read3.GetString(2))
                    ListView1.Items(i).SubItems.Add(read3.GetString(3))
                    ListView1.Items(i).SubItems.Add(read3.GetString(5))
                    ' Same BINDING rule as the all-rows loader: stock column 4 for the length with
                    ' unit letter from stock column 8, otherwise finishing column 10 with unit
                    ' letter from finishing column 4.
                    If cmbfinishingtype.Text = "BINDING" Then
                        ListView1.Items(i).SubItems.Add(read3.GetString(4))
                    Else
                        ListView1.Items(i).SubItems.Add(read1.GetString(10))
                    End If
                    ListView1.Items(i).SubItems.Add(read3.GetString(6))
                    If cmbfinishingtype.Text = "BINDING" Then
                        If read3.GetString(8) = "M" Then
                            calculateArea(read3.GetString(4), "Meter")
                            ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                        ElseIf read3.GetString(8) = "F" Then
                            calculateArea(read3.GetString(4), "Feet")
                            ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                        Else
                            calculateArea(read3.GetString(4), "Yard")
                            ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                        End If
                    Else
                        If read1.GetString(4) = "M" Then
                            calculateArea(read1.GetString(10), "Meter")
                            ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                        ElseIf read1.GetString(4) = "F" Then
                            calculateArea(read1.GetString(10), "Feet")
                            ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                        Else
                            calculateArea(read1.GetString(10), "Yard")
                            ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                        End If
                    End If
                    Exit While
                End While
                read3.Close()
                con1.Close()
                ' As in load_FinishingData, finishedstock is searched only when rawstock had no
                ' row for this osno and baleno, and con1 is reopened just for it.
                If found = False Then
                    con1.Open()
                    Dim cmd6 As MySqlCommand
                    Dim read6 As MySqlDataReader
                    Dim query6 As String
                    query6 = "select * from finishedstock where osno=@osno and baleno=@baleno"
                    cmd6 = New MySqlCommand(query6, con1)
                    cmd6.Parameters.AddWithValue("@osno", read1.GetString(0))
                    cmd6.Parameters.AddWithValue("@baleno", read1.GetString(2))
                    read6 = cmd6.ExecuteReader
                    While read6.Read
                        found = True
                        ListView1.Items(i).SubItems.Add(read6.GetString(2))
                        ListView1.Items(i).SubItems.Add(read6.GetString(3))
                        ListView1.Items(i).SubItems.Add(read6.GetString(5))
                        If cmbfinishingtype.Text = "BINDING" Then
                            ListView1.Items(i).SubItems.Add(read6.GetString(4))
                        Else
                            ListView1.Items(i).SubItems.Add(read1.GetString(10))
                        End If
                        ListView1.Items(i).SubItems.Add(read6.GetString(6))
                        If cmbfinishingtype.Text = "BINDING" Then
                            If read6.GetString(8) = "M" Then
                                calculateArea(read6.GetString(4), "Meter")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                            ElseIf read6.GetString(8) = "F" Then
                                calculateArea(read6.GetString(4), "Feet")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                            Else
                                calculateArea(read6.GetString(4), "Yard")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                            End If
                        Else
                            If read1.GetString(4) = "M" Then
                                calculateArea(read1.GetString(10), "Meter")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                            ElseIf read1.GetString(4) = "F" Then
                                calculateArea(read1.GetString(10), "Feet")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                            Else
                                calculateArea(read1.GetString(10), "Yard")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                            End If

                        End If
                        Exit While
                    End While
                    read6.Close()
                    con1.Close()
                End If

                ListView1.Items(i).SubItems.Add(read1.GetString(6))
                ListView1.Items(i).SubItems.Add(read1.GetString(16))
                ListView1.Items(i).SubItems.Add(read1.GetString(5))
                ' Kept rows are counted the same way as in load_FinishingData, so the trailer
                ' below shows how many rows with this id passed the zero test.
                j += 1
                i += 1
            End If
        End While
        ' The trailer added next matches load_FinishingData: a blank row, then the tinted Total
        ' Pcs row carrying j.
        con2.Close()
        read1.Close()
        read.Close()

        ' total pcs
        ListView1.Items.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        i += 1
        ListView1.Items.Add("")
        ListView1.Items(i).BackColor = Color.LightSkyBlue
        ListView1.Items(i).SubItems.Add("Total Pcs")
        ListView1.Items(i).SubItems.Add(j)
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")
        ListView1.Items(i).SubItems.Add("")

    End Function
    'get finishing balance by date upto
    Function load_FinishingDataByDatUpto() As Boolean
        ' Lists the rows of the chosen Finishing table grouped by each distinct issuedat value. A
        ' date is kept when CheckGreaterMonth, called with cmbdatupto.Text first and the date
        ' second, returns False. Four connections are in use: con holds the table-name reader,
        ' con3 the distinct-date reader, con2 the rows for one date and con1 the stock lookup,
        ' since each MySQL connection carries one open reader.
        ListView1.Items.Clear()
        Dim cmd1 As MySqlCommand
        Dim read1 As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim read As MySqlDataReader
        Dim query1 As String
        Dim query As String

        If cmbfinishingtype.Text = Nothing Then
            MsgBox("There are no item selected", MsgBoxStyle.Information, "Blank List")
        Else
            ListView1.Items.Clear()
            query1 = "select tablename from finishingtype where finishingname=@finishingname"
            cmd = New MySqlCommand(query1, con)
            cmd.Parameters.AddWithValue("@finishingname", cmbfinishingtype.Text)
            read = cmd.ExecuteReader
            read.Read()
            Dim i, j As Integer
            con3.Open()
            ' Distinct dates are read first and the rows for each kept date are fetched
            ' separately, so the list comes out grouped by issue date, in the order the server
            ' returns the dates.
            query = "select distinct (issuedat) from Finishing" & read.GetString(0) & ""
            cmd1 = New MySqlCommand(query, con3)
            read1 = cmd1.ExecuteReader
            While read1.Read
                If CheckGreaterMonth(cmbdatupto.Text, read1.GetValue(0)) = False Then
                    ' con2 is opened and closed once for each kept date, so it has to be closed
                    ' before every pass of this loop.
                    con2.Open()
                    Dim query2 As String
                    query2 = "select * from Finishing" & read.GetString(0) & " where issuedat=@issuedat"
                    Dim cmd2 As MySqlCommand
                    Dim read2 As MySqlDataReader
                    cmd2 = New MySqlCommand(query2, con2)
                    ' The date goes back as the Object read from the distinct query, so @issuedat
                    ' is matched against the same value the server returned.
                    cmd2.Parameters.AddWithValue("@issuedat", read1.GetValue(0))
                    read2 = cmd2.ExecuteReader
                    Dim cmd3 As MySqlCommand = New MySqlCommand
                    While read2.Read
                        If read2.GetValue(3) <> 0 Then
                            ' This writes the form-level found, which is reset here for every kept
                            ' row.
                            found = False
                            ListView1.Items.Add(read2.GetString(2))
                            ListView1.Items(i).SubItems.Add(read2.GetString(1))
                            ListView1.Items(i).SubItems.Add(read2.GetString(0))
                            ListView1.Items(i).SubItems.Add(read2.GetString(7))
                            con1.Open()
                            Dim query3 As String
                            query3 = "select * from rawstock where osno=@osno and baleno=@baleno"

                            Dim read3 As MySqlDataReader
                            cmd3 = New MySqlCommand(query3, con1)
                            cmd3.Parameters.AddWithValue("@osno", read2.GetString(0))
                            cmd3.Parameters.AddWithValue("@baleno", read2.GetString(2))
                            read3 = cmd3.ExecuteReader
                            ' The rawstock reader is left on its first row, and its columns are
                            ' read after the If below rather than inside this loop.
                            While read3.Read
                                found = True
                                Exit While
                            End While
                            ' With no rawstock match the reader is closed before a new one opens
                            ' on con1, because con1 can hold only one open reader; read3 then
                            ' stands on the first finishedstock row.
                            If found = False Then
                                read3.Close()
                                query3 = "select * from finishedstock where osno=@osno and baleno=@baleno"
                                cmd3 = New MySqlCommand(query3, con1)
                                cmd3.Parameters.AddWithValue("@osno", read2.GetString(0))
                                cmd3.Parameters.AddWithValue("@baleno", read2.GetString(2))
                                read3 = cmd3.ExecuteReader
                                While read3.Read
                                    Exit While
                                End While
                            End If
                            ' This loader does not treat BINDING differently: the length is always
                            ' finishing column 10 and the unit letter always finishing column 4,
                            ' and only stock columns 2, 3, 5 and 6 come from read3.
                            ListView1.Items(i).SubItems.Add(read3.GetString(2))
                            ListView1.Items(i).SubItems.Add(read3.GetString(3))
                            ListView1.Items(i).SubItems.Add(read3.GetString(5))
                            ListView1.Items(i).SubItems.Add(read2.GetString(10))
                            ListView1.Items(i).SubItems.Add(read3.GetString(6))

                            ' Same unit mapping as the other loaders, M to Meter, F to Feet and
                            ' anything else to Yard, with cAREA read right after each
                            ' calculateArea call.
                            If read2.GetString(4) = "M" Then
                                calculateArea(read2.GetString(10), "Meter")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                            ElseIf read2.GetString(4) = "F" Then
                                calculateArea(read2.GetString(10), "Feet")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                            Else
                                calculateArea(read2.GetString(10), "Yard")
                                ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                            End If
                            ' read3 and con1 are closed before the next finishing row opens con1
                            ' again with a plain Open.
                            read3.Close()
                            con1.Close()
                            ListView1.Items(i).SubItems.Add(read2.GetString(6))
                            ListView1.Items(i).SubItems.Add(read2.GetString(16))
                            ListView1.Items(i).SubItems.Add(read2.GetString(5))
                            j += 1
                            i += 1
                        End If
                    End While
                    con2.Close()
                    read2.Close()
                End If
            End While
            ' i and j keep running across all dates, so the trailer's index and count cover every
            ' kept row of every kept date.
            read.Close()
            read1.Close()
            con3.Close()

            ' total pcs
            ListView1.Items.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            i += 1
            ListView1.Items.Add("")
            ListView1.Items(i).BackColor = Color.LightSkyBlue
            ListView1.Items(i).SubItems.Add("Total Pcs")
            ListView1.Items(i).SubItems.Add(j)
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
            ListView1.Items(i).SubItems.Add("")
        End If

    End Function
    'get finishing balance by from dat to dat
    Function load_FinishingDataFromDatToDat() As Boolean
        ' Follows the same date-grouped flow and columns as load_FinishingDataByDatUpto, except
        ' for the date test. Here a date is kept only when CheckGreaterMonth returns True both
        ' with cmbfromdat.Text first and with cmbtodat.Text second, and all the work runs inside a
        ' Try.
        ListView1.Items.Clear()
        Dim cmd1 As MySqlCommand
        Dim read1 As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim read As MySqlDataReader
        Dim query1 As String
        Dim query As String

        If cmbfinishingtype.Text = Nothing Then
            MsgBox("There are no item selected", MsgBoxStyle.Information, "Blank List")
        Else
            ' Any failure in the loop shows one error message. The Finally closes the table-name
            ' reader, con1, con2 and con3 so they are not left open for the next Show.
            Try
                ListView1.Items.Clear()
                query1 = "select tablename from finishingtype where finishingname=@finishingname"
                cmd = New MySqlCommand(query1, con)
                cmd.Parameters.AddWithValue("@finishingname", cmbfinishingtype.Text)
                read = cmd.ExecuteReader
                read.Read()
                Dim i, j As Integer
                con3.Open()
                query = "select distinct (issuedat) from Finishing" & read.GetString(0) & ""
                cmd1 = New MySqlCommand(query, con3)
                read1 = cmd1.ExecuteReader

                While read1.Read

                    ' VB's And evaluates both CheckGreaterMonth calls for every date, unlike
                    ' AndAlso, which would skip the second call when the first is False.
                    If CheckGreaterMonth(cmbfromdat.Text, read1.GetValue(0)) = True And CheckGreaterMonth(read1.GetValue(0), cmbtodat.Text) = True Then
                        con2.Open()
                        Dim query2 As String = "select * from Finishing" & read.GetString(0) & " where issuedat=@issuedat"
                        Dim cmd2 As MySqlCommand
                        Dim read2 As MySqlDataReader
                        cmd2 = New MySqlCommand(query2, con2)
                        cmd2.Parameters.AddWithValue("@issuedat", read1.GetValue(0))
                        read2 = cmd2.ExecuteReader
                        Dim cmd3 As MySqlCommand = New MySqlCommand
                        While read2.Read
                            If read2.GetValue(3) <> 0 Then
                                ' Resets the form-level found for each kept row; only a rawstock
                                ' match sets it, which decides whether finishedstock is queried.
                                found = False
                                ListView1.Items.Add(read2.GetString(2))
                                ListView1.Items(i).SubItems.Add(read2.GetString(1))
                                ListView1.Items(i).SubItems.Add(read2.GetString(0))
                                ListView1.Items(i).SubItems.Add(read2.GetString(7))
                                con1.Open()
                                Dim query3 As String
                                query3 = "select * from rawstock where osno=@osno and baleno=@baleno"

                                Dim read3 As MySqlDataReader
                                cmd3 = New MySqlCommand(query3, con1)
                                cmd3.Parameters.AddWithValue("@osno", read2.GetString(0))
                                cmd3.Parameters.AddWithValue("@baleno", read2.GetString(2))
                                read3 = cmd3.ExecuteReader
                                While read3.Read
                                    found = True
                                    Exit While
                                End While
                                ' With no rawstock row the reader is closed first, since con1
                                ' cannot open a second reader, and read3 is then positioned on the
                                ' first finishedstock row.
                                If found = False Then
                                    read3.Close()
                                    query3 = "select * from finishedstock where osno=@osno and baleno=@baleno"
                                    cmd3 = New MySqlCommand(query3, con1)
                                    cmd3.Parameters.AddWithValue("@osno", read2.GetString(0))
                                    cmd3.Parameters.AddWithValue("@baleno", read2.GetString(2))
                                    read3 = cmd3.ExecuteReader
                                    While read3.Read
                                        Exit While
                                    End While
                                End If
                                ListView1.Items(i).SubItems.Add(read3.GetString(2))
                                ListView1.Items(i).SubItems.Add(read3.GetString(3))
                                ListView1.Items(i).SubItems.Add(read3.GetString(5))
                                ' As in the up-to loader, the length is always finishing column
                                ' 10, with no BINDING case.
                                ListView1.Items(i).SubItems.Add(read2.GetString(10))
                                ListView1.Items(i).SubItems.Add(read3.GetString(6))

                                If read2.GetString(4) = "M" Then
                                    calculateArea(read2.GetString(10), "Meter")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Meter")
                                ElseIf read2.GetString(4) = "F" Then
                                    calculateArea(read2.GetString(10), "Feet")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Feet")
                                Else
                                    calculateArea(read2.GetString(10), "Yard")
                                    ListView1.Items(i).SubItems.Add(Format(cAREA, "0.00") & "  Yard")
                                End If
                                read3.Close()
                                con1.Close()
                                ListView1.Items(i).SubItems.Add(read2.GetString(6))
                                ListView1.Items(i).SubItems.Add(read2.GetString(16))
                                ListView1.Items(i).SubItems.Add(read2.GetString(5))
                                j += 1
                                i += 1

                            End If
                        End While
                        ' con2 closes after each date so that the next kept date can open it
                        ' again.
                        con2.Close()
                        read2.Close()
                    End If
                End While
                read.Close()
                read1.Close()
                con3.Close()

                ' total pcs
                ListView1.Items.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                i += 1
                ListView1.Items.Add("")
                ListView1.Items(i).BackColor = Color.LightSkyBlue
                ListView1.Items(i).SubItems.Add("Total Pcs")
                ListView1.Items(i).SubItems.Add(j)
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
                ListView1.Items(i).SubItems.Add("")
            Catch ex As Exception
                ' Rows added before the failure stay in the list, and the blank and Total Pcs rows
                ' are not added.
                MsgBox("Error while reading data", MsgBoxStyle.Critical, "Error")
            Finally
                ' Closing an already closed connection does nothing, so these calls also run after
                ' a normal finish, when the loop has already closed con1, con2 and con3.
                If read IsNot Nothing Then read.Close()
                con1.Close()
                con3.Close()
                con2.Close()
            End Try
        End If
    End Function
    ''' <summary>
    ''' The checks run in order: a blank type first, then no radio button checked, then the first
    ''' checked radio button picks the loader. Since this check comes first, the loaders' own
    ''' blank-type messages are not reached from this button.
    ''' </summary>
    Private Sub btnall_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnall.Click
        If cmbfinishingtype.Text = Nothing Then
            MsgBox("There are no item selected in finishing type", MsgBoxStyle.Information, "Blank List")
        ElseIf radid.Checked = False And radall.Checked = False And raddat.Checked = False And radfromdattodat.Checked = False Then
            MsgBox("Please select report type", MsgBoxStyle.Information, "Blank List")
        ElseIf radall.Checked = True Then
            load_FinishingData()
        ElseIf radid.Checked = True Then
            load_FinishingDataByID()
        ElseIf raddat.Checked = True Then
            load_FinishingDataByDatUpto()
        ElseIf radfromdattodat.Checked = True Then
            load_FinishingDataFromDatToDat()
        End If
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
    ''' <summary>
    ''' Copies the list into the all-rows template opened from Common Files\ReportToExcel under the
    ''' startup path, then saves a filled copy under Common Files\XL_Report. An empty list stops
    ''' with a message, and any failure before the save shows one message.
    ''' </summary>
    Function printToExcel() As Boolean
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
        Else
            Try
                Dim ObjExcel As New Excel.Application
                Dim ObjWorkBook As Excel.Workbook
                Dim objworksheet As Excel.Worksheet
                ' Only SaveAs writes to disk afterwards, so the template file keeps its content
                ' and the filled copy gets a new name.
                ObjWorkBook = ObjExcel.Workbooks.Open(Application.StartupPath & "\Common Files" & "\ReportToExcel\AllFinishinfgBalance.xls")
                objworksheet = ObjWorkBook.Worksheets("sheet1")
                ' Excel is made visible before the cells are written, so the user sees the sheet
                ' fill in. Nothing calls Quit, so Excel stays open after the save.
                ObjExcel.Application.Visible = True
                objworksheet.Cells(6, 1) = "All '" & cmbfinishingtype.Text & "' Balance"
                Dim row As Integer = 9
                Dim i As Integer
                ' Each list row becomes one sheet row from row 9 down. Column 1 is the serial
                ' number i + 1, and columns 2 to 14 take SubItems(0) to SubItems(12), so every
                ' list row must have thirteen cells.
                For i = 0 To ListView1.Items.Count - 1
                    objworksheet.Cells(row, 1) = i + 1
                    objworksheet.Cells(row, 2) = ListView1.Items(i).SubItems(0).Text
                    objworksheet.Cells(row, 3) = ListView1.Items(i).SubItems(1).Text
                    objworksheet.Cells(row, 4) = ListView1.Items(i).SubItems(2).Text
                    ' A leading apostrophe makes Excel store these two cells as text, so Excel
                    ' does not turn them into numbers or dates.
                    objworksheet.Cells(row, 5) = "'" & ListView1.Items(i).SubItems(3).Text
                    objworksheet.Cells(row, 6) = "'" & ListView1.Items(i).SubItems(4).Text
                    objworksheet.Cells(row, 7) = ListView1.Items(i).SubItems(5).Text
                    objworksheet.Cells(row, 8) = ListView1.Items(i).SubItems(6).Text
                    objworksheet.Cells(row, 9) = ListView1.Items(i).SubItems(7).Text
                    objworksheet.Cells(row, 10) = ListView1.Items(i).SubItems(8).Text
                    objworksheet.Cells(row, 11) = ListView1.Items(i).SubItems(9).Text
                    objworksheet.Cells(row, 12) = ListView1.Items(i).SubItems(10).Text
                    objworksheet.Cells(row, 13) = ListView1.Items(i).SubItems(11).Text
                    objworksheet.Cells(row, 14) = ListView1.Items(i).SubItems(12).Text
                    row = row + 1
                Next

                ' The last two list rows are the blank row and the Total Pcs row, so their serial
                ' numbers are cleared. For example, three data rows plus the trailer fill sheet
                ' rows 9 to 13, row ends at 14, and the cells in column 1 of rows 13 and 12 are
                ' emptied.
                objworksheet.Cells(row - 1, 1) = ""
                objworksheet.Cells(row - 2, 1) = ""
                Try
                    ' The name ends with the current time formatted as d_M_yyyy H_m_s, without
                    ' zero padding, so saves made in different seconds get different names. If
                    ' SaveAs throws, the empty Catch hides it and the three release calls are
                    ' skipped.
                    ObjWorkBook.SaveAs(Application.StartupPath & "\Common Files" & "\XL_Report\AllFinishinfgBalance__" & Format(Date.Now, "d_M_yyyy H_m_s"))

                    ' The Excel, workbook and sheet references are handed to releaseObject one at
                    ' a time, application first.
                    releaseObject(ObjExcel)
                    releaseObject(ObjWorkBook)
                    releaseObject(objworksheet)
                Catch ex As Exception
                End Try
            Catch ex As Exception
                MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            End Try
        End If

    End Function
    ''' <summary>
    ''' Works like printToExcel, but uses the by-id template and file name and adds a Finisher ID
    ''' line from cmbid.Text in row 7, column 2.
    ''' </summary>
    Function printToExcelByID() As Boolean
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
        Else

            Try
                Dim ObjExcel As New Excel.Application
                Dim ObjWorkBook As Excel.Workbook
                Dim objworksheet As Excel.Worksheet
                ObjWorkBook = ObjExcel.Workbooks.Open(Application.StartupPath & "\Common Files" & "\ReportToExcel\AllFinishinfgBalanceByID.xls")
                objworksheet = ObjWorkBook.Worksheets("sheet1")
                ObjExcel.Application.Visible = True
                objworksheet.Cells(6, 1) = "All '" & cmbfinishingtype.Text & "' Balance"
                objworksheet.Cells(7, 2) = "Finisher ID : '" & cmbid.Text & "'"
                Dim row As Integer = 9
                Dim i As Integer
                For i = 0 To ListView1.Items.Count - 1
                    objworksheet.Cells(row, 1) = i + 1
                    objworksheet.Cells(row, 2) = ListView1.Items(i).SubItems(0).Text
                    objworksheet.Cells(row, 3) = ListView1.Items(i).SubItems(1).Text
                    objworksheet.Cells(row, 4) = ListView1.Items(i).SubItems(2).Text
                    objworksheet.Cells(row, 5) = "'" & ListView1.Items(i).SubItems(3).Text
                    objworksheet.Cells(row, 6) = "'" & ListView1.Items(i).SubItems(4).Text
                    objworksheet.Cells(row, 7) = ListView1.Items(i).SubItems(5).Text
                    objworksheet.Cells(row, 8) = ListView1.Items(i).SubItems(6).Text
                    objworksheet.Cells(row, 9) = ListView1.Items(i).SubItems(7).Text
                    objworksheet.Cells(row, 10) = ListView1.Items(i).SubItems(8).Text
                    objworksheet.Cells(row, 11) = ListView1.Items(i).SubItems(9).Text
                    objworksheet.Cells(row, 12) = ListView1.Items(i).SubItems(10).Text
                    objworksheet.Cells(row, 13) = ListView1.Items(i).SubItems(11).Text
                    objworksheet.Cells(row, 14) = ListView1.Items(i).SubItems(12).Text
                    row = row + 1
                Next
                ' Row 9 is again the first data row, so the same two trailer serials are cleared
                ' as in printToExcel.
                objworksheet.Cells(row - 1, 1) = ""
                objworksheet.Cells(row - 2, 1) = ""
                Try
                    ObjWorkBook.SaveAs(Application.StartupPath & "\Common Files" & "\XL_Report\AllFinishinfgBalanceByID__" & Format(Date.Now, "d_M_yyyy H_m_s"))
                    releaseObject(ObjExcel)
                    releaseObject(ObjWorkBook)
                    releaseObject(objworksheet)
                Catch ex As Exception
                End Try
            Catch ex As Exception
                MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Works like printToExcel, but uses the date-up-to template and file name and writes the
    ''' cmbdatupto.Text value into row 7, column 2.
    ''' </summary>
    Function printToExcelByDatUpTo() As Boolean
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
        Else

            Try
                Dim ObjExcel As New Excel.Application
                Dim ObjWorkBook As Excel.Workbook
                Dim objworksheet As Excel.Worksheet
                ObjWorkBook = ObjExcel.Workbooks.Open(Application.StartupPath & "\Common Files" & "\ReportToExcel\AllFinishinfgBalanceByDatUpTo.xls")
                objworksheet = ObjWorkBook.Worksheets("sheet1")
                ObjExcel.Application.Visible = True
                objworksheet.Cells(6, 1) = "All '" & cmbfinishingtype.Text & "' Balance"
                objworksheet.Cells(7, 2) = "Date Up To : '" & cmbdatupto.Text & " '"
                Dim row As Integer = 9
                Dim i As Integer
                For i = 0 To ListView1.Items.Count - 1
                    objworksheet.Cells(row, 1) = i + 1
                    objworksheet.Cells(row, 2) = ListView1.Items(i).SubItems(0).Text
                    objworksheet.Cells(row, 3) = ListView1.Items(i).SubItems(1).Text
                    objworksheet.Cells(row, 4) = ListView1.Items(i).SubItems(2).Text
                    objworksheet.Cells(row, 5) = "'" & ListView1.Items(i).SubItems(3).Text
                    objworksheet.Cells(row, 6) = "'" & ListView1.Items(i).SubItems(4).Text
                    objworksheet.Cells(row, 7) = ListView1.Items(i).SubItems(5).Text
                    objworksheet.Cells(row, 8) = ListView1.Items(i).SubItems(6).Text
                    objworksheet.Cells(row, 9) = ListView1.Items(i).SubItems(7).Text
                    objworksheet.Cells(row, 10) = ListView1.Items(i).SubItems(8).Text
                    objworksheet.Cells(row, 11) = ListView1.Items(i).SubItems(9).Text
                    objworksheet.Cells(row, 12) = ListView1.Items(i).SubItems(10).Text
                    objworksheet.Cells(row, 13) = ListView1.Items(i).SubItems(11).Text
                    objworksheet.Cells(row, 14) = ListView1.Items(i).SubItems(12).Text
                    row = row + 1
                Next
                ' The blank row and the Total Pcs row are the last two written, so their serial
                ' numbers are removed here.
                objworksheet.Cells(row - 1, 1) = ""
                objworksheet.Cells(row - 2, 1) = ""

                Try
                    ObjWorkBook.SaveAs(Application.StartupPath & "\Common Files" & "\XL_Report\AllFinishinfgBalanceByDatUpTo__" & Format(Date.Now, "d_M_yyyy H_m_s"))
                    releaseObject(ObjExcel)
                    releaseObject(ObjWorkBook)
                    releaseObject(objworksheet)
                Catch ex As Exception
                End Try
            Catch ex As Exception
                MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Works like printToExcel, but uses the date-range template and file name and writes both
    ''' range ends into row 7, column 2.
    ''' </summary>
    Function printToExcelByFromDatToDat() As Boolean
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data in list for print", MsgBoxStyle.Information, "Blank List")
        Else

            Try
                Dim ObjExcel As New Excel.Application
                Dim ObjWorkBook As Excel.Workbook
                Dim objworksheet As Excel.Worksheet
                ObjWorkBook = ObjExcel.Workbooks.Open(Application.StartupPath & "\Common Files" & "\ReportToExcel\AllFinishinfgBalanceFromdattodat.xls")
                objworksheet = ObjWorkBook.Worksheets("sheet1")
                ObjExcel.Application.Visible = True
                objworksheet.Cells(6, 1) = "All '" & cmbfinishingtype.Text & "' Balance"
                ' Both range ends go into the one cell, each wrapped in single quotes.
                objworksheet.Cells(7, 2) = "From Date To Date : '" & cmbfromdat.Text & " ' '" & cmbtodat.Text & "'"
                Dim row As Integer = 9
                Dim i As Integer
                For i = 0 To ListView1.Items.Count - 1
                    objworksheet.Cells(row, 1) = i + 1
                    objworksheet.Cells(row, 2) = ListView1.Items(i).SubItems(0).Text
                    objworksheet.Cells(row, 3) = ListView1.Items(i).SubItems(1).Text
                    objworksheet.Cells(row, 4) = ListView1.Items(i).SubItems(2).Text
                    objworksheet.Cells(row, 5) = "'" & ListView1.Items(i).SubItems(3).Text
                    objworksheet.Cells(row, 6) = "'" & ListView1.Items(i).SubItems(4).Text
                    objworksheet.Cells(row, 7) = ListView1.Items(i).SubItems(5).Text
                    objworksheet.Cells(row, 8) = ListView1.Items(i).SubItems(6).Text
                    objworksheet.Cells(row, 9) = ListView1.Items(i).SubItems(7).Text
                    objworksheet.Cells(row, 10) = ListView1.Items(i).SubItems(8).Text
                    objworksheet.Cells(row, 11) = ListView1.Items(i).SubItems(9).Text
                    objworksheet.Cells(row, 12) = ListView1.Items(i).SubItems(10).Text
                    objworksheet.Cells(row, 13) = ListView1.Items(i).SubItems(11).Text
                    objworksheet.Cells(row, 14) = ListView1.Items(i).SubItems(12).Text
                    row = row + 1
                Next
                objworksheet.Cells(row - 1, 1) = ""
                objworksheet.Cells(row - 2, 1) = ""
                Try
                    ObjWorkBook.SaveAs(Application.StartupPath & "\Common Files" & "\XL_Report\AllFinishinfgBalanceFromdattodat__" & Format(Date.Now, "d_M_yyyy H_m_s"))
                    releaseObject(ObjExcel)
                    releaseObject(ObjWorkBook)
                    releaseObject(objworksheet)
                Catch ex As Exception
                End Try
            Catch ex As Exception
                MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
            End Try
        End If
    End Function
    ''' <summary>
    ''' ReleaseComObject lowers the runtime wrapper's reference count on the COM object. GC.Collect
    ''' in Finally runs whether or not that release threw, so any wrapper left unreferenced is
    ''' collected then.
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
    ''' Picks the export by the same radio buttons as btnall, with no check of the type, and does
    ''' nothing when no radio button is checked. The export copies whatever the list holds, even if
    ''' it came from a different report kind than the one now checked.
    ''' </summary>
    Private Sub btnexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexcel.Click
        If radall.Checked = True Then
            printToExcel()
        ElseIf radid.Checked = True Then
            printToExcelByID()
        ElseIf raddat.Checked = True Then
            printToExcelByDatUpTo()
        ElseIf radfromdattodat.Checked = True Then
            printToExcelByFromDatToDat()
        End If
    End Sub

    ''' <summary>
    ''' Picking a type turns on all four report radio buttons. Nothing here clears the list or
    ''' cmbid, so both keep data from the previous type until a report or radid_CheckedChanged
    ''' reloads them.
    ''' </summary>
    Private Sub cmbfinishingtype_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbfinishingtype.SelectedIndexChanged
        radall.Enabled = True
        raddat.Enabled = True
        radid.Enabled = True
        radfromdattodat.Enabled = True
    End Sub

    ''' <summary>
    ''' Shows only the id picker and its label. The query part runs only while radid is checked,
    ''' because CheckedChanged also fires when the button is cleared.
    ''' </summary>
    Private Sub radid_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radid.CheckedChanged
        Label3.Visible = True
        cmbid.Visible = True
        Label6.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        cmbdatupto.Visible = False
        cmbfromdat.Visible = False
        cmbtodat.Visible = False
        ' cmbid is refilled with every distinct id in the chosen type's Finishing table. Any
        ' failure, such as no finishingtype row or no such table, shows one message, and the
        ' Finally closes con1 and the table-name reader, which load_FinishingDataByID relies on
        ' when it opens con1 directly.
        If radid.Checked = True Then
            Dim read As MySqlDataReader = Nothing
            Try
                Dim cmd As MySqlCommand
                Dim query As String
                query = "select tablename from finishingtype where finishingname=@finishingname"
                cmd = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@finishingname", cmbfinishingtype.Text)
                read = cmd.ExecuteReader
                read.Read()
                ' con1 must be closed at this point, since a plain Open on an open connection
                ' throws; the normal path closes it right after filling cmbid.
                con1.Open()
                cmbid.Items.Clear()
                query = "select distinct (id) from Finishing" & read.GetString(0) & ""
                Dim cmd1 As MySqlCommand
                Dim read1 As MySqlDataReader
                cmd1 = New MySqlCommand(query, con1)
                read1 = cmd1.ExecuteReader
                While read1.Read
                    cmbid.Items.Add(read1.GetString(0))
                End While
                read1.Close()
                con1.Close()
                read.Close()
            Catch ex As Exception
                MsgBox("There are no data in selected finishing type", MsgBoxStyle.Information, "Blank data")
            Finally
                con1.Close()
                If read IsNot Nothing Then read.Close()
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hides every extra picker, since the all-rows report needs only the type.
    ''' </summary>
    Private Sub radall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radall.CheckedChanged
        Label3.Visible = False
        cmbid.Visible = False
        Label6.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        cmbdatupto.Visible = False
        cmbfromdat.Visible = False
        cmbtodat.Visible = False
    End Sub
    ''' <summary>
    ''' Shows only the up-to date picker and its label; the up-to loader and its export read
    ''' cmbdatupto.Text.
    ''' </summary>
    Private Sub raddat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles raddat.CheckedChanged
        Label3.Visible = False
        cmbid.Visible = False
        cmbfromdat.Visible = False
        cmbtodat.Visible = False
        Label4.Visible = False
        Label5.Visible = False
        Label6.Visible = True
        cmbdatupto.Visible = True
    End Sub

    ''' <summary>
    ''' Shows the from and to date pickers with their labels, which the range loader and its export
    ''' read.
    ''' </summary>
    Private Sub radfromdattodat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radfromdattodat.CheckedChanged
        Label3.Visible = False
        cmbid.Visible = False
        cmbfromdat.Visible = True
        cmbtodat.Visible = True
        Label4.Visible = True
        Label5.Visible = True
        Label6.Visible = False
        cmbdatupto.Visible = False
    End Sub
End Class
