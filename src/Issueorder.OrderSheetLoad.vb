' Fills the issue-order form from MySQL tables: street names for the address combo, the next slip
' number, the order-sheet labels and the list of sheet lines. The sheet is chosen from the text in
' txtordersheet. With CheckBox3 set that text is read as a colour, with CheckBox5 set as a design,
' and otherwise as the sheet number itself. When the selection changes, CreateListHeaders builds
' the columns first, LoadOrderData then fills the rows in that column order, and loadRecord writes
' the P.O., buyer and date labels. Rows are read on the shared connection con. The per-row
' contract rates are read on a second connection, con1, because con still holds an open reader at
' that point.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder
    Inherits Form

    ''' <summary>
    ''' Reloads ComboBox1 with each distinct street from contractor, in alphabetical order. The same
    ''' text goes into the autocomplete source, so typing suggests existing streets. Clear runs only
    ''' after ExecuteReader succeeds, so a query that fails to start leaves the old items in place.
    ''' </summary>
    Function loadAddress() As Boolean
        Dim str As String = "select distinct(street) from contractor order by street "
        Dim cmd As New MySqlCommand(str, con)
        Dim dr As MySqlDataReader
        Try
            dr = cmd.ExecuteReader
            ComboBox1.Items.Clear()
            Do While dr.Read()
                ComboBox1.Items.Add(dr.GetValue(0))
                ComboBox1.AutoCompleteCustomSource.Add(dr.GetString(0))
            Loop
            dr.Close()

        Catch ex As Exception
            ' A failure partway through the read shows one critical message. The combo keeps
            ' whatever streets were added before the failure.
            MsgBox("Error in loading contractor's id.", MsgBoxStyle.Critical, "Error")
        Finally
            If dr IsNot Nothing Then dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Proposes the next slip number: the highest slipno the reader returns, plus one. With no issue
    ''' orders yet the proposal is 1, and a slip number that is not numeric fails the Double
    ''' conversion and leaves both boxes blank.
    ''' </summary>
    Function SLPNO()
        ' The maximum is found by the loop below, not by the query, so every distinct slipno row
        ' is read and compared.
        Dim str As String = "select distinct(slipno) from issueorder"
        Dim cmd As New MySqlCommand(str, con)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Try
            Dim no As Double = 0
            Do While dr.Read
                ' The value is converted to Double implicitly. A NULL slipno also throws here and
                ' lands in the Catch.
                Dim v As Double = dr.GetValue(0)
                If v > no Then no = v
            Loop
            dr.Close()
            ' Highest slip 41 puts 42 in both slip boxes.
            txtSlipNo.Text = no + 1
            txtSlipNo2.Text = no + 1
        Catch ex As Exception
            txtSlipNo.Text = ""
            txtSlipNo2.Text = ""
        Finally
            dr.Close()
        End Try

    End Function

    Function auth()

    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Pressing Enter in the sheet box moves focus to the date box when CheckBox9 is set, and
    ''' otherwise to the item list.
    ''' </summary>
    Private Sub txtordersheet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtordersheet.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            If (CheckBox9.Checked = True) Then
                txtdate.Focus()
            Else
                list.Focus()
            End If

        End If
    End Sub
    ''' <summary>
    ''' Does nothing while CheckBox9 is set. Otherwise it clears CheckBox1 and isSlipNo, reloads the
    ''' sheet, and switches the form to add mode.
    ''' </summary>
    Private Sub txtordersheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtordersheet.SelectedIndexChanged
        If (CheckBox9.Checked = False) Then
            CheckBox1.Checked = False
            isSlipNo = False
            ' A set accSlipNo suppresses exactly one reload and is cleared, so the next selection
            ' change reloads normally.
            If accSlipNo Then
                accSlipNo = False
            Else
                ' The headers must exist before LoadOrderData runs, because rows are filled by
                ' index. The optional Osno cell also needs the matching header that
                ' CreateListHeaders adds.
                CreateListHeaders()
                CreateAddListHeaders()
                LoadOrderData()
                loadRecord()
            End If


            ' Add mode: Button2 is enabled, btnupdate is disabled, and the date pickers are shown
            ' in place of the two date text boxes.
            Button2.Enabled = True
            btnupdate.Enabled = False
            dt.Visible = True
            ddat.Visible = True
            txtdt.Visible = False
            txtddt.Visible = False

        End If
    End Sub

    ''' <summary>
    ''' Resolves a sheet number, then reads its buyer code, date and P.O. number into the three
    ''' labels. With CheckBox3 set it uses osno as it stands. With CheckBox5 set it looks up the
    ''' sheet that holds the typed design. Otherwise the typed text is the sheet number.
    ''' </summary>
    Function loadRecord() As Boolean
        Dim s As String = "select buyercode, dat, pono from ordersheet where osno=@osno"
        Dim sheetNo As String
        If CheckBox3.Checked = True Then
            sheetNo = osno
        ElseIf CheckBox5.Checked = True Then
            Dim cmdD As New MySqlCommand("select distinct(osno) from sheetdetails where design=@key ", con)
            cmdD.Parameters.AddWithValue("@key", txtordersheet.Text)
            Dim drD As MySqlDataReader = cmdD.ExecuteReader
            sheetNo = ""
            ' If the design appears on several sheets, the last osno returned is kept. If nothing
            ' matches, sheetNo stays empty.
            Do While drD.Read
                sheetNo = drD.GetString(0)
            Loop
            drD.Close()
        Else

            sheetNo = txtordersheet.Text
        End If

        Dim cmd As New MySqlCommand(s, con)
        cmd.Parameters.AddWithValue("@osno", sheetNo)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        ' When no ordersheet row matches, GetValue throws, and the empty Catch leaves all three
        ' labels with their previous text.
        Try
            dr.Read()
            lblPoNo.Text = "P.O. No. : " & dr.GetValue(2)
            lblBuyerCode.Text = "Buyer Code : " & dr.GetValue(0)
            lblOrderDate.Text = "Order Date : " & dr.GetValue(1)
            dr.Close()
        Catch ex As Exception
        Finally
            dr.Close()
        End Try

    End Function

    ''' <summary>
    ''' Builds one list row for each sheetdetails line that is kept. It first resolves the sheet
    ''' number to read its length unit, then picks a sort order from shtby. It reads every line into
    ''' parallel lists that share one index. Only after that reader closes does it run the per-row
    ''' collection and size lookups on con.
    ''' </summary>
    Function LoadOrderData() As Boolean
        list.Items.Clear()

        Dim Q0 As New List(Of String)
        Dim L0 As New List(Of String)
        Dim D0 As New List(Of String)
        Dim C0 As New List(Of String)
        Dim K0 As New List(Of String)
        ' sizeL lives outside this method. It is cleared here and refilled with each kept line's
        ' raw size, in the same order as the local lists.
        sizeL.Clear()
        Dim R0 As New List(Of String)
        Dim Q1 As String
        Dim R1 As New List(Of String)
        Dim R2 As New List(Of String)
        Dim isLen As New List(Of String)
        isLen.Clear()
        Dim osno As String = ""
        Dim len As String
        Dim Q2 As String
        Dim sheetNo As String
        Dim sl As String
        If CheckBox3.Checked = True Then
            sl = "select distinct(osno) from sheetdetails where color=@key "
            Dim cmdC As New MySqlCommand(sl, con)
            cmdC.Parameters.AddWithValue("@key", txtordersheet.Text)
            Dim drOsno As MySqlDataReader = cmdC.ExecuteReader
            ' If the colour appears on several sheets, the last osno returned is kept. That osno
            ' is used only to read the length unit, while the rows below still match on the colour
            ' itself.
            Do While drOsno.Read
                osno = drOsno.GetString(0)
            Loop
            drOsno.Close()
            Q2 = "select len from ordersheet where osno=@osno"
            sheetNo = osno
        Else
            If CheckBox5.Checked = True Then
                sl = "select distinct(osno) from sheetdetails where design=@key "
                Dim cmdC As New MySqlCommand(sl, con)
                cmdC.Parameters.AddWithValue("@key", txtordersheet.Text)
                Dim drOsno As MySqlDataReader = cmdC.ExecuteReader
                Do While drOsno.Read
                    osno = drOsno.GetString(0)
                Loop
                drOsno.Close()
                Q2 = "select len from ordersheet where osno=@osno"
                sheetNo = osno
            Else
                Q2 = "select len from ordersheet where osno=@osno"
                sheetNo = txtordersheet.Text
            End If
        End If

        Dim cmd2 As New MySqlCommand(Q2, con)
        cmd2.Parameters.AddWithValue("@osno", sheetNo)
        Dim dr2 As MySqlDataReader = cmd2.ExecuteReader
        Try
            dr2.Read()
            If dr2.GetValue(0) = "M" Then
                RadioButton1.Checked = True
                len = "Meter"
            ElseIf dr2.GetValue(0) = "F" Then
                RadioButton2.Checked = True
                len = "Feet"
            ElseIf dr2.GetValue(0) = "Y" Then
                RadioButton5.Checked = True
                len = "Yard"
            ElseIf dr2.GetValue(0) = "I" Then
                RadioButton4.Checked = True
                len = "Inch"
            ElseIf dr2.GetValue(0) = "P" Then
                rbPcs.Checked = True
                len = "Piece"
            End If

            dr2.Close()
        Catch ex As Exception
        Finally
            dr2.Close()
        End Try

        ' shtby chooses the ORDER BY column: Quality, Color, or Design for anything else. The
        ' checkboxes choose the filter column. All nine queries bind the typed text as @key.
        If shtby.Text = "Quality" Then
            If CheckBox3.Checked = True Then
                Q1 = "select * from sheetdetails where color=@key Order by Quality "
            ElseIf CheckBox5.Checked = True Then
                Q1 = "select * from sheetdetails where design=@key Order by Quality "
            Else
                Q1 = "select * from sheetdetails where osno=@key Order by Quality "
            End If

        ElseIf shtby.Text = "Color" Then
            If CheckBox3.Checked = True Then
                Q1 = "select * from sheetdetails where color=@key Order by Color "
            ElseIf CheckBox5.Checked = True Then
                Q1 = "select * from sheetdetails where design=@key Order by Color "
            Else
                Q1 = "select * from sheetdetails where osno=@key Order by Color "
            End If

        Else
            If CheckBox3.Checked = True Then
                Q1 = "select * from sheetdetails where color=@key Order by Design "
            ElseIf CheckBox5.Checked = True Then
                Q1 = "select * from sheetdetails where design=@key Order by Design "
            Else
                Q1 = "select * from sheetdetails where osno=@key Order by Design "
            End If
        End If

        Dim cmd As New MySqlCommand(Q1, con)
        cmd.Parameters.AddWithValue("@key", txtordersheet.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Dim Mcontr As New List(Of String)
        Dim Mincntv As New List(Of String)
        Try
        ' Columns are read by position from select *, so these indexes depend on the column order
        ' of the sheetdetails table.
        Do While dr.Read
            Dim pending As Integer = dr.GetInt16(5)
            Dim total As Integer = dr.GetInt16(7)
            ' Unless CheckBox2 is set, a line whose columns 5 and 7 are equal is skipped before
            ' anything is added. This keeps every parallel list the same length.
            If (CheckBox2.Checked = False) Then
                If pending = total Then
                    GoTo label
                End If
            End If
            ' The quantity cell is column 5 minus column 7, so 10 and 4 give 6.
            Q0.Add(dr.GetValue(5) - dr.GetValue(7))
            ' The carpet-number cell is column 9 plus column 7, then a hyphen, then column 10.
            ' With numbers 100 and 4 and column 10 holding A, the cell reads 104-A.
            D0.Add(dr.GetValue(9) + dr.GetValue(7) & "-" & dr.GetValue(10))
            K0.Add(dr.GetValue(14))
            C0.Add(dr.GetValue(2))
            L0.Add(dr.GetValue(4))
            R0.Add(dr.GetString(8))
            sizeL.Add(dr.GetValue(1))
            isLen.Add(dr.GetString(0))
            Dim s As String
            s = dr.GetValue(1)
            R2.Add(dr.GetValue(3))

            ' The area is taken from cAREA straight after calling calculateArea with this line's
            ' size and the unit resolved above.
            calculateArea(dr.GetValue(1), len)
            R1.Add(cAREA)

            ' con1 is opened and closed once per kept line. The rate lookup is keyed on the
            ' contractor in txtId and this line's quality.
            con1.Open()
            Q1 = "select rate,comision from contractrate where cid=@cid and quality=@quality"

            Dim Crc As New MySqlCommand(Q1, con1)
            Crc.Parameters.AddWithValue("@cid", txtId.Text)
            Crc.Parameters.AddWithValue("@quality", dr.GetValue(14))
            Dim Drc As MySqlDataReader = Crc.ExecuteReader
            ' An empty or NULL rate or commission becomes 0.00, and a missing contractrate row
            ' gives 0.00 for both. Either way Mcontr and Mincntv gain exactly one entry per kept
            ' line.
            If (Drc.Read()) Then
                Try
                    If Drc.GetString(0) = "" Then
                        Mcontr.Add("0.00")
                    Else
                        Mcontr.Add(Drc.GetValue(0))
                    End If
                Catch ex As Exception
                    Mcontr.Add("0.00")
                End Try

                Try
                    If Drc.GetString(1) = "" Then
                        Mincntv.Add("0.00")
                    Else
                        Mincntv.Add(Drc.GetValue(1))
                    End If

                Catch ex As Exception
                    Mincntv.Add("0.00")

                End Try
            Else
                Mcontr.Add("0.00")
                Mincntv.Add("0.00")

            End If
            Drc.Close()
            con1.Close()
label:

        Loop
        Finally
            dr.Close()
            ' Closing con1 again here means an exception in the middle of a row does not leave it
            ' open for the next load.
            con1.Close()
        End Try
        ' This second pass runs only after the sheetdetails reader has closed, because each row
        ' now issues its own queries on con. List row i is built from entry i of every parallel
        ' list.
        For i As Integer = 0 To Q0.Count - 1 'jo pending hai wahi khareede
            Dim colc As String

            Dim Qcs As String = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            Dim cmd3 As New MySqlCommand(Qcs, con)
            cmd3.Parameters.AddWithValue("@quality", K0(i))
            cmd3.Parameters.AddWithValue("@design", C0(i))
            cmd3.Parameters.AddWithValue("@color", L0(i))
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            ' Only the first matching collection number is used. When there is no match, GetValue
            ' throws and the collection cell is left blank.
            dr3.Read()
            Try
                colc = dr3.GetValue(0)
            Catch ex As Exception
                colc = ""
            End Try
            dr3.Close()

            list.Items.Add(Q0(i))
            list.Items(i).SubItems.Add(D0(i))
            list.Items(i).SubItems.Add(colc) 'collection no

            list.Items(i).SubItems.Add(K0(i))
            list.Items(i).SubItems.Add(C0(i))
            list.Items(i).SubItems.Add(L0(i))

            Dim Qs As String
            Dim drS As MySqlDataReader
            ' With SHOW_KHAP_SIZE off, the raw size is shown. With it on, Meter and Feet sheets
            ' show the khap value for the size, and other units read ms back unchanged. In both
            ' cases the area is recomputed from the looked-up value. A failed lookup falls back to
            ' the raw size and keeps the first area.
            If SHOW_KHAP_SIZE = False Then
                list.Items(i).SubItems.Add(sizeL(i))
            Else
                If RadioButton1.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"

                ElseIf RadioButton2.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                ElseIf RadioButton5.Checked = True Then
                    Qs = "select ms from sizesetting where ms=@ms"
                ElseIf RadioButton4.Checked = True Then
                    Qs = "select ms from sizesetting where ms=@ms"
                ElseIf rbPcs.Checked = True Then
                    Qs = "select ms from sizesetting where ms=@ms"
                End If

                Try
                    Dim cmdS As MySqlCommand = New MySqlCommand(Qs, con)
                    cmdS.Parameters.AddWithValue("@ms", sizeL(i))
                    drS = cmdS.ExecuteReader
                    drS.Read()
                    list.Items(i).SubItems.Add(drS.GetValue(0))
                    calculateArea(drS.GetValue(0), len)
                    R1(i) = cAREA
                    drS.Close()
                Catch ex As Exception
                    list.Items(i).SubItems.Add(sizeL(i))
                Finally
                    drS.Close()
                End Try
            End If

            ' The remaining cells must follow the CreateListHeaders order: Ref No, Area, Rate, an
            ' empty Pay Mode, Incentive, then two zero-width columns holding the raw size and
            ' column 8.
            list.Items(i).SubItems.Add(R2(i))
            list.Items(i).SubItems.Add(R1(i))

            list.Items(i).SubItems.Add(Mcontr(i))
            list.Items(i).SubItems.Add("")
            list.Items(i).SubItems.Add(Mincntv(i))
            list.Items(i).SubItems.Add(sizeL(i))
            list.Items(i).SubItems.Add(R0(i))
            ' The column-0 value is added only for colour or design searches, which is exactly
            ' when the Osno header exists.
            If CheckBox3.Checked = True Or CheckBox5.Checked = True Then
                list.Items(i).SubItems.Add(isLen(i))
            End If

        Next
    End Function
    ''' <summary>
    ''' Reads every carpetno row and compares each one exactly to the txtBaleNo text. On a match it
    ''' sets cno_exst to 1, warns, focuses the box and returns False. Otherwise it returns True. An
    ''' exception falls through with no Return, which gives the Boolean default, False.
    ''' </summary>
    Function CHK_CNO() As Boolean
        Try
            Dim hcno As String = txtBaleNo.Text
            cno_exst = 0
            Dim strx As String = "select carpetno from  carpetno"
            Dim cmdx As New MySqlCommand(strx, con)
            Dim drx As MySqlDataReader = cmdx.ExecuteReader
            Do While drx.Read()
                If (drx.GetString(0) = hcno) Then
                    cno_exst = 1
                    MsgBox("This carpetno already Exists!")
                    txtBaleNo.Focus()
                    drx.Close()
                    Return (False)
                End If
            Loop
            drx.Close()
            Return (True)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Builds the same rows as LoadOrderData, but only for the typed sheet number and without
    ''' sorting. Lines with equal columns 5 and 7 are always skipped. Rates are added without the
    ''' empty-value fallback. Every size lookup reads khap whatever unit is selected. The unit used
    ''' is len as it stands outside this method, and no Osno cell is added.
    ''' </summary>
    Function chk()
        list.Items.Clear()
        'sheet detail
        Dim Q0 As New List(Of String)
        Dim L0 As New List(Of String)
        Dim D0 As New List(Of String)
        Dim C0 As New List(Of String)
        Dim K0 As New List(Of String)
        sizeL.Clear()
        Dim R0 As New List(Of String)
        Dim Q1 As String
        Dim R1 As New List(Of String)
        Dim R2 As New List(Of String)

        Q1 = "select * from sheetdetails where osno=@osno"
        Dim cmd As New MySqlCommand(Q1, con)
        cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        Dim Mcontr As New List(Of String)
        Dim Mincntv As New List(Of String)
        Try
            Do While dr.Read
                Dim pending As Integer = dr.GetInt16(5)
                Dim total As Integer = dr.GetInt16(7)
                If pending = total Then
                    GoTo label
                End If
                Q0.Add(dr.GetValue(5) - dr.GetValue(7))
                D0.Add(dr.GetValue(9) + dr.GetValue(7) & "-" & dr.GetValue(10))
                K0.Add(dr.GetValue(14))
                C0.Add(dr.GetValue(2))
                L0.Add(dr.GetValue(4))
                R0.Add(dr.GetString(8))
                sizeL.Add(dr.GetValue(1))
                Dim s As String
                s = dr.GetValue(1)
                R2.Add(dr.GetValue(3))
                calculateArea(dr.GetValue(1), len)
                R1.Add(cAREA)

                con1.Open()
                Q1 = "select rate,comision from contractrate where cid=@cid and quality=@quality"
                Dim Crc As New MySqlCommand(Q1, con1)
                Crc.Parameters.AddWithValue("@cid", txtId.Text)
                Crc.Parameters.AddWithValue("@quality", dr.GetValue(14))
                Dim Drc As MySqlDataReader = Crc.ExecuteReader
                If (Drc.Read()) Then
                    Mcontr.Add(Drc.GetValue(0))
                    Mincntv.Add(Drc.GetValue(1))

                Else
                    Mcontr.Add("0.00")
                    Mincntv.Add("0.00")
                End If
                Drc.Close()
                con1.Close()
label:

            Loop
        Catch ex As Exception
        Finally
            dr.Close()
            con1.Close()
        End Try

        ' The loop counts Mincntv, which gains an entry only once a line's rate lookup has
        ' finished. If an error stops the first pass partway through a line, that partial line is
        ' left out here.
        For i As Integer = 0 To Mincntv.Count - 1 'jo pending hai wahi khareede
            Dim colc As String

            Dim Qcs As String = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            Dim cmd3 As New MySqlCommand(Qcs, con)
            cmd3.Parameters.AddWithValue("@quality", K0(i))
            cmd3.Parameters.AddWithValue("@design", C0(i))
            cmd3.Parameters.AddWithValue("@color", L0(i))
            Dim dr3 As MySqlDataReader = cmd3.ExecuteReader
            dr3.Read()
            Try
                colc = dr3.GetValue(0)
            Catch ex As Exception
                colc = ""
            End Try
            dr3.Close()

            list.Items.Add(Q0(i))
            list.Items(i).SubItems.Add(D0(i))

            list.Items(i).SubItems.Add(colc) 'collection no

            list.Items(i).SubItems.Add(K0(i))
            list.Items(i).SubItems.Add(C0(i))
            list.Items(i).SubItems.Add(L0(i))

            Dim Qs As String
            Dim drS As MySqlDataReader
            If SHOW_KHAP_SIZE = False Then
                list.Items(i).SubItems.Add(sizeL(i))
            Else
                If RadioButton1.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"

                ElseIf RadioButton2.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                ElseIf RadioButton5.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                ElseIf RadioButton4.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                ElseIf rbPcs.Checked = True Then
                    Qs = "select khap from sizesetting where ms=@ms"
                End If

                Try
                    Dim cmdS As MySqlCommand = New MySqlCommand(Qs, con)
                    cmdS.Parameters.AddWithValue("@ms", sizeL(i))
                    drS = cmdS.ExecuteReader
                    drS.Read()
                    list.Items(i).SubItems.Add(drS.GetValue(0))
                    calculateArea(drS.GetValue(0), len)

                    R1(i) = cAREA
                    drS.Close()
                Catch ex As Exception
                    list.Items(i).SubItems.Add(sizeL(i))
                Finally
                    drS.Close()
                End Try
            End If

            list.Items(i).SubItems.Add(R2(i))
            list.Items(i).SubItems.Add(R1(i))

            list.Items(i).SubItems.Add(Mcontr(i))
            list.Items(i).SubItems.Add("")
            list.Items(i).SubItems.Add(Mincntv(i))
            list.Items(i).SubItems.Add(sizeL(i))
            list.Items(i).SubItems.Add(R0(i))

        Next
    End Function
    ''' <summary>
    ''' list.Clear removes both rows and columns before they are rebuilt in the order the loaders
    ''' fill cells. Area is kept at width 1 and the last two columns at width 0, so they carry
    ''' values without being seen.
    ''' </summary>
    Function CreateListHeaders() As Boolean
        list.Clear()
        list.Columns.Add("Quantity", 60)
        list.Columns.Add("Carpet No", 100)
        list.Columns.Add("Collection", 80)
        list.Columns.Add("Quality", 100)
        list.Columns.Add("Design", 100)
        list.Columns.Add("Color", 120)
        list.Columns.Add("Size", 100)
        list.Columns.Add("Ref No", 100)
        list.Columns.Add("Area", 1)
        list.Columns.Add("Rate", 100)
        list.Columns.Add("Pay Mode", 100)
        list.Columns.Add("Incentive", 100)
        list.Columns.Add("", 0)
        list.Columns.Add("", 0)
        If CheckBox3.Checked = True Or CheckBox5.Checked = True Then
            list.Columns.Add("Osno", 60)
        End If
    End Function

    ''' <summary>
    ''' The sub-job-order box is editable only while cbSubJobOrder is ticked. The handler below
    ''' reapplies this on every change of the checkbox.
    ''' </summary>
    Private Sub EnableDisableSubJobOrder()
        txtSubJobOrder.Enabled = cbSubJobOrder.Checked
    End Sub

    Private Sub cbSubJobOrder_CheckedChanged(sender As Object, e As EventArgs) Handles cbSubJobOrder.CheckedChanged
        EnableDisableSubJobOrder()
    End Sub
End Class
