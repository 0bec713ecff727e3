' Builds an issue-order report in an Excel workbook from MySQL data, and handles a few print-panel
' controls. printfinIssueOrder3 opens a template and fills header cells from form fields and from
' the issueorder and contractor tables. It then walks each issueorder row for the selected id and
' slip, writing one sheet line per matching detail row from row 16 down and collecting quality,
' design, color and area-based amounts. Those amounts are grouped twice, first per quality, design
' and color, then per material using quantities from materialsetting2. Nested queries run on con1
' to con4 while a reader stays open on con; on failure Excel is quit and those four connections
' closed, otherwise the workbook is shown, saved under a timestamped name and its COM references
' released.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' con must already be open, because its commands run here without opening it. con1 to con4
    ''' must be closed on entry, because each is opened here and opening an already open connection
    ''' throws. No Return statement is reached, so the Boolean result is its default, False.
    ''' </summary>
    Function printfinIssueOrder3() As Boolean
        Dim id As String
        Dim dat As String
        Dim slipno As String
        Dim materialPrice As List(Of Decimal)
        Dim materialname As List(Of String)
        Dim material As List(Of String)
        ' m50, typ0, col0 and price0 are parallel lists with one entry per detail line written:
        ' quality, the second detail column, the third detail column, and quantity times area.
        Dim m50 As New List(Of String)
        Dim typ0 As List(Of String)
        Dim col0 As List(Of String)
        Dim price0 As List(Of Decimal)

        typ0 = New List(Of String)
        col0 = New List(Of String)
        price0 = New List(Of Decimal)
        id = 0

        Dim excelapp As New Excel.Application
        Dim excelworkbook As Excel.Workbook = excelapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\IO2.xls.")
        Dim excelworksheet As Excel.Worksheet = excelworkbook.Worksheets("sheet1")
        ' Every filling step runs inside this Try, so its Catch can quit Excel and close the
        ' nested connections before rethrowing.
        Try

        ' Cells take a 1-based (row, column) pair, and the header uses fixed positions in the
        ' template.
        excelworksheet.Cells(4, 1) = CompanyNam
        excelworksheet.Cells(5, 1) = CompanyAddress1
        excelworksheet.Cells(8, 2) = " " & cmbid.Text
        excelworksheet.Cells(2, 2) = " " & cmbchallan.Text

        Dim cmd4 As MySqlCommand
        Dim t4 As MySqlDataReader
        ' If several rows match, the loop keeps the last row's values. If none match, dat and
        ' slipno stay Nothing and the two cells receive Nothing.
        cmd4 = New MySqlCommand("select dat,dd from issueorder where id=@id and slipno=@slipno", con)
        cmd4.Parameters.AddWithValue("@id", cmbid.Text)
        cmd4.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        t4 = cmd4.ExecuteReader
        While t4.Read
            dat = t4.GetString(0)
            slipno = t4.GetString(1)
        End While
        excelworksheet.Cells(7, 2) = dat
        excelworksheet.Cells(7, 8) = slipno
        t4.Close()

        ' The contractor is looked up with the same cmbid text used as the issueorder id.
        Dim adx As String = "select street,mobile,city from contractor where Cid=@cid"
        Dim cmd0 As MySqlCommand
        Dim t0 As MySqlDataReader
        cmd0 = New MySqlCommand(adx, con)
        cmd0.Parameters.AddWithValue("@cid", cmbid.Text)
        t0 = cmd0.ExecuteReader

        Dim street As String
        Dim mob As String
        Dim ct As String
        ' If reading a column throws, for example on a NULL value, the reader is closed and the
        ' cells get whatever was read before the failure.
        Try
            While t0.Read
                street = t0.GetString(0)
                mob = t0.GetString(1)
                ct = t0.GetString(2)
            End While
        Catch ex As Exception
            t0.Close()
        End Try
        excelworksheet.Cells(9, 2) = " " & street
        excelworksheet.Cells(9, 6) = " " & mob
        excelworksheet.Cells(8, 6) = " " & ct

        t0.Close()

        ' co is the sheet row for the next detail line and starts at 16. Each issueorder row can
        ' produce several lines.
        cmd4 = New MySqlCommand("select osno,tno,quantity,len,startbale,endbale,paymode from issueorder where id=@id and slipno=@slipno", con)
        cmd4.Parameters.AddWithValue("@id", cmbid.Text)
        cmd4.Parameters.AddWithValue("@slipno", cmbchallan.Text)
        t4 = cmd4.ExecuteReader
        Dim co As Integer
        co = 16
        materialname = New List(Of String)
        material = New List(Of String)
        materialPrice = New List(Of Decimal)
        Dim counter As Integer = 0
        Dim com As Integer = 0
        ' totassArea adds up quantity times area over every detail line.
        Dim totassArea As Double = 0
        While t4.Read

            Dim tno As Integer

            ' tno is an Integer, so the string is converted implicitly. A non-numeric value throws
            ' and reaches the outer Catch.
            tno = t4.GetString(1)
            osno = t4.GetString(0)

            ' con1 is opened for each issueorder row and closed after its detail reader, because
            ' t4 still holds con and a MySQL connection allows one open reader at a time.
            con1.Open()
            Dim sql1 As String
            Dim cmd1 As MySqlCommand
            Dim t1 As MySqlDataReader
            ' RadioButton6 chooses the detail source: sheetdetails keyed by osno and tno, or
            ' isudetails keyed by osno, wf equal to tno, and slip number. Columns 0 to 3 go to the
            ' same sheet cells either way.
            If RadioButton6.Checked = True Then
                sql1 = "select quality, design, color, siz, shape from sheetdetails where osno=@osno and tno=@tno"
            Else

                sql1 = "select quality, ph, wp,wp, knots from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno"
            End If

            cmd1 = New MySqlCommand(sql1, con1)
            cmd1.Parameters.AddWithValue("@osno", osno)
            cmd1.Parameters.AddWithValue("@tno", t4.GetString(1))
            cmd1.Parameters.AddWithValue("@wf", tno)
            cmd1.Parameters.AddWithValue("@slipno", cmbchallan.Text)
            t1 = cmd1.ExecuteReader
            ' This cell is overwritten for each issueorder row, so it ends with the last row's
            ' osno.
            excelworksheet.Cells(3, 1) = "P.O.No " & osno
            While t1.Read
                excelworksheet.Cells(co, 1) = t4.GetValue(2)
                ' The leading apostrophe makes Excel store the value as text, so a value such as
                ' one with leading zeros is kept as typed.
                excelworksheet.Cells(co, 2) = "'" & t1.GetString(0)
                excelworksheet.Cells(co, 4) = "'" & t1.GetString(1)

                excelworksheet.Cells(co, 6) = t1.GetString(3)

                If t4.GetValue(3) = "M" Then
                    calculateArea(t4.GetString(6), "Meter")
                    id = "Sq.Meter"
                ElseIf t4.GetValue(3) = "F" Then
                    calculateArea(t4.GetString(6), "Feet")
                    id = "Sq.Feet"
                ElseIf t4.GetValue(3) = "Y" Then
                    calculateArea(t4.GetString(6), "Yard")
                    id = "Sq.Yard"
                ElseIf t4.GetValue(3) = "I" Then
                    calculateArea(t4.GetString(6), "Inch")
                    id = "Sq.Feet"
                ElseIf t4.GetValue(3) = "P" Then
                    calculateArea(t4.GetString(6), "Piece")
                End If
                ' Example: a quantity of 3 with cAREA 6 writes 18 to column 7.
                excelworksheet.Cells(co, 7) = t4.GetValue(2) * cAREA
                excelworksheet.Cells(co, 8) = t1.GetString(2)
                totassArea = totassArea + Convert.ToDouble(cAREA) * t4.GetDouble(2)
                ' The knots lookup uses con4 because con and con1 both have open readers. The last
                ' matching row wins cell (36,3).
                con4.Open()
                Dim cmd As MySqlCommand
                Dim m As MySqlDataReader
                cmd = New MySqlCommand("select knots from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno", con4)
                cmd.Parameters.AddWithValue("@osno", osno)
                cmd.Parameters.AddWithValue("@wf", tno)
                cmd.Parameters.AddWithValue("@slipno", cmbchallan.Text)
                m = cmd.ExecuteReader
                Try
                    While m.Read
                        excelworksheet.Cells(36, 3) = m.GetString(0)
                    End While
                    con4.Close()
                Catch ex As Exception
                    con4.Close()
                End Try
                ' com counts matching sheetdetails rows across all detail lines and never resets
                ' inside the loop.
                con2.Open()
                Dim sql As String = "select * from sheetdetails where quality=@quality and design=@design and color=@color"
                Dim cmd2 As MySqlCommand
                Dim t2 As MySqlDataReader
                cmd2 = New MySqlCommand(sql, con2)
                cmd2.Parameters.AddWithValue("@quality", t1.GetString(0))
                cmd2.Parameters.AddWithValue("@design", t1.GetString(1))
                cmd2.Parameters.AddWithValue("@color", t1.GetString(2))
                t2 = cmd2.ExecuteReader
                While t2.Read

                    com = com + 1
                End While
                t2.Close()
                ' These two lists are cleared after the loop and rebuilt per group, so the entries
                ' added here do not reach the material totals.
                Dim sql1xxx As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                Dim cmd1xxx As MySqlCommand
                Dim t1xxx As MySqlDataReader
                cmd1xxx = New MySqlCommand(sql1xxx, con2)
                cmd1xxx.Parameters.AddWithValue("@quality", t1.GetString(0))
                cmd1xxx.Parameters.AddWithValue("@design", t1.GetString(1))
                cmd1xxx.Parameters.AddWithValue("@color", t1.GetString(2))
                t1xxx = cmd1xxx.ExecuteReader
                While t1xxx.Read
                    materialname.Add(t1xxx.GetString(1))
                    material.Add(t1xxx.GetString(2))
                End While
                t1xxx.Close()

                con2.Close()
                ' A failure in the orderoptions lookup is swallowed after closing con2, so a
                ' missing or null option does not stop the report. Only the first matching row is
                ' written.
                Try
                    Dim aqi As String
                    con2.Open()
                    aqi = "select * from orderoptions where osno=@osno and tno=@tno"
                    Dim cmdaqi As MySqlCommand
                    Dim rdaqi As MySqlDataReader
                    cmdaqi = New MySqlCommand(aqi, con2)
                    cmdaqi.Parameters.AddWithValue("@osno", t4.GetString(0))
                    cmdaqi.Parameters.AddWithValue("@tno", t4.GetString(1))
                    rdaqi = cmdaqi.ExecuteReader
                    While rdaqi.Read
                        excelworksheet.Cells(22, 5) = " " & rdaqi.GetString(2)
                        excelworksheet.Cells(23, 5) = " " & rdaqi.GetString(3)
                        excelworksheet.Cells(24, 5) = rdaqi.GetString(4)
                        Exit While
                    End While
                    rdaqi.Close()
                    con2.Close()
                Catch ex As Exception
                    con2.Close()
                End Try

                ' Appending after the sheet line is written keeps the four lists aligned index by
                ' index.
                co = co + 1
                m50.Add(t1.GetString(0))
                typ0.Add(t1.GetString(1))
                col0.Add(t1.GetString(2))
                ' The quantity string is multiplied by cAREA and converted implicitly to Decimal.
                price0.Add(t4.GetString(2) * cAREA)
            End While

            t1.Close()
            con1.Close()
        End While

        t4.Close()

        Dim m51 As New List(Of String)
        Dim typ1 As New List(Of String)
        Dim col1 As New List(Of String)
        Dim price1 As New List(Of Decimal)

        Dim price As Decimal
        price = Nothing
        Dim flag As Boolean = False

        ' This loop groups detail lines by design, color and quality. At the first index of each
        ' unseen key it adds one entry to m51 (design), typ1 (quality), col1 (color) and price1
        ' (the sum of price0 over every line with that key). Example: lines (A, red, Q1, 10), (B,
        ' blue, Q1, 5) and (A, red, Q1, 4) give m51 A, B and price1 14, 5. Nothing as an Integer
        ' start is 0.
        For cntr = Nothing To typ0.Count - 1
            ' Index 0 needs no duplicate check because nothing has been recorded yet.
            If (cntr = 0) Then
                m51.Add(typ0(cntr))
                typ1.Add(m50.Item(cntr))
                col1.Add(col0.Item(cntr))
                For cntr1 = Nothing To price0.Count - 1
                    If typ0(cntr) = typ0(cntr1) And col0(cntr) = col0(cntr1) And m50.Item(cntr) = m50.Item(cntr1) Then
                        price = price + price0.Item(cntr1)
                    End If
                Next
                price1.Add(price)
            Else
                For cntr1 = Nothing To m51.Count - 1
                    If m51.Item(cntr1) = typ0.Item(cntr) And col1.Item(cntr1) = col0.Item(cntr) And typ1.Item(cntr1) = m50.Item(cntr) Then
                        flag = True
                    End If
                Next
                If flag = False Then
                    For cntr2 = Nothing To price0.Count - 1
                        If typ0(cntr) = typ0(cntr2) And col0(cntr) = col0(cntr2) And m50.Item(cntr) = m50.Item(cntr2) Then
                            price = price + price0.Item(cntr2)
                        End If
                    Next
                    m51.Add(typ0(cntr))
                    typ1.Add(m50.Item(cntr))
                    col1.Add(col0.Item(cntr))
                    price1.Add(price)
                End If
            End If
            ' Resetting flag and price on every pass keeps one key's result out of the next.
            flag = False
            price = Nothing
        Next

        '**********************************
        Dim ms5150 As Boolean = False
        Dim m5150 As New List(Of String)
        Dim typ5150 As New List(Of String)
        Dim type1 As New List(Of String)
        Dim price5150 As New List(Of Decimal)

        materialname.Clear()
        material.Clear()
        Dim material1 As New List(Of String)

        materialPrice.Clear()

        ' For each group, every materialsetting2 row with its quality, design and color becomes
        ' one material entry: name, submaterial, make_color (an empty string if reading it
        ' throws), and the row quantity times the group total. Example: quantity 0.5 on a group
        ' total of 14 gives 7.
        For a1 = Nothing To m51.Count - 1
            Dim rd03 As MySqlDataReader
            Dim amt0 As Decimal
            con3.Open()
            amt0 = Nothing
            Dim cmd03 As MySqlCommand
            Dim sql03 As String = "select quantity,material,submaterial,make_color from materialsetting2 where quality=@quality and design=@design and color=@color"
            cmd03 = New MySqlCommand(sql03, con3)
            cmd03.Parameters.AddWithValue("@quality", typ1.Item(a1))
            cmd03.Parameters.AddWithValue("@design", m51.Item(a1))
            cmd03.Parameters.AddWithValue("@color", col1.Item(a1))
            rd03 = cmd03.ExecuteReader
            While rd03.Read
                materialname.Add(rd03.GetString(1))
                material.Add(rd03.GetString(2))
                Try
                    material1.Add(rd03.GetString(3))
                Catch ex As Exception
                    material1.Add(String.Empty)
                End Try

                materialPrice.Add(rd03.GetString(0) * price1.Item(a1))
            End While

            rd03.Close()
            con3.Close()

        Next
        price1.Clear()
        Dim total1 As Decimal = Nothing

        ' This loop collapses material entries by name and submaterial, and also by make_color
        ' when CheckBox7 is checked. m5150, typ5150 and type1 keep the first occurrence of each
        ' key, and price5150 holds the summed amounts. Index 0 is always a new key.
        For cnt = Nothing To materialname.Count - 1

            Dim st As String
            Dim st0 As String
            Dim st12311 As String
            Dim st12312 As String

            Dim price154 As Decimal
            Dim type01 As Boolean

            price154 = Nothing
            type01 = False

            If (cnt = 0) Then
                m5150.Add(materialname(cnt))
                typ5150.Add(material(cnt))
                Try
                    type1.Add(material1(cnt))
                Catch ex As Exception

                End Try

                For cnt0 = Nothing To materialname.Count - 1
                    st = materialname(cnt0)
                    st0 = material(cnt0)
                    st12311 = materialname(cnt)
                    st12312 = material(cnt)
                    total1 = materialPrice(cnt0)
                    If CheckBox7.Checked = False Then

                        If materialname(cnt) = materialname(cnt0) And material(cnt) = material(cnt0) Then
                            price154 = price154 + materialPrice.Item(cnt0)
                        End If
                    Else
                        If materialname(cnt) = materialname(cnt0) And material(cnt) = material(cnt0) And material1(cnt) = material1(cnt0) Then
                            price154 = price154 + materialPrice.Item(cnt0)
                        End If

                    End If
                Next
                price5150.Add(price154)
                price154 = Nothing

            Else
                price154 = Nothing
                For cntr1 = Nothing To m5150.Count - 1
                    If CheckBox7.Checked = False Then
                        If m5150.Item(cntr1) = materialname.Item(cnt) And typ5150.Item(cntr1) = material.Item(cnt) Then
                            type01 = True
                        End If
                    Else
                        If m5150.Item(cntr1) = materialname.Item(cnt) And typ5150.Item(cntr1) = material.Item(cnt) And type1.Item(cntr1) = material1(cnt) Then
                            type01 = True
                        End If
                    End If

                Next
                If type01 = False Then
                    For cntr2 = Nothing To materialname.Count - 1
                        st = materialname(cntr2)
                        st0 = material(cntr2)
                        st12311 = materialname(cnt)
                        st12312 = material(cnt)
                        total1 = materialPrice(cntr2)
                        If CheckBox7.Checked = False Then
                            If materialname(cnt) = materialname(cntr2) And material(cnt) = material(cntr2) Then
                                price154 = price154 + materialPrice.Item(cntr2)
                            End If
                        Else
                            If materialname(cnt) = materialname(cntr2) And material(cnt) = material(cntr2) And material1(cnt) = material1(cntr2) Then
                                price154 = price154 + materialPrice.Item(cntr2)
                            End If

                        End If

                    Next
                    m5150.Add(materialname.Item(cnt))
                    typ5150.Add(material.Item(cnt))
                    Try
                        type1.Add(material1.Item(cnt))
                    Catch ex As Exception

                    End Try

                    price5150.Add(price154)
                End If

            End If
            ms5150 = False
            price154 = Nothing
            type01 = False
        Next

        Dim count As Integer
        ' count ends as co + 1, the row just below the last detail line.
        count = co + 3
        count = count - 2
        Dim features As New List(Of String)
        Dim occasion As New List(Of String)

        Dim wf00 As Boolean = False

        ' features and occasion collect the distinct quality and design pairs from the groups,
        ' ignoring color. Index 0 is always added.
        For cc10 = Nothing To typ1.Count - 1
            If (cc10 = Nothing) Then
                features.Add(typ1.Item(cc10))
                occasion.Add(m51.Item(cc10))
            Else

                For cc11 = Nothing To features.Count - 1

                    If occasion.Item(cc11) = m51.Item(cc10) And features.Item(cc11) = typ1.Item(cc10) Then
                        wf00 = True
                        Exit For

                    End If
                Next


                If wf00 = False Then
                    features.Add(typ1.Item(cc10))
                    occasion.Add(m51.Item(cc10))
                End If
            End If
            wf00 = False
        Next

        Dim co4 As Integer
        Dim co5 As Integer
        co4 = 0
        co5 = count

        ' For each distinct material name, every quality and design pair is checked for a
        ' materialsetting2 row. wf000 turns true if any pair uses the material, and co4 counts
        ' such materials. Each check reopens con1 because con holds t0b.
        Dim ob As String = "select distinct(material) from materialsetting2 order by material"
        Dim cmd0b As MySqlCommand
        Dim t0b As MySqlDataReader
        cmd0b = New MySqlCommand(ob, con)
        t0b = cmd0b.ExecuteReader
        While t0b.Read
            Dim temp As Integer
            temp = 0
            count = co5
            Dim wf000 As Boolean
            wf000 = False
            For cc = Nothing To features.Count - 1
                Dim qd154 As Decimal
                Dim wf2 As Boolean
                qd154 = Nothing
                wf2 = False
                con1.Open()
                Dim qt22 As String = "select quantity from materialsetting2 where quality=@quality and design=@design and material=@material"
                Dim cmt22 As MySqlCommand
                Dim rit22 As MySqlDataReader
                cmt22 = New MySqlCommand(qt22, con1)
                cmt22.Parameters.AddWithValue("@quality", features.Item(cc))
                cmt22.Parameters.AddWithValue("@design", occasion.Item(cc))
                cmt22.Parameters.AddWithValue("@material", t0b.GetString(0))
                rit22 = cmt22.ExecuteReader
                ' Read errors inside a check are swallowed. Finally closes con1 and the reader on
                ' both paths, so the next pair can reopen con1.
                Try

                    While rit22.Read
                        wf000 = True
                        wf2 = True
                    End While
                    qd154 = rit22.GetValue(0)
                Catch ex As Exception

                Finally
                    con1.Close()
                    rit22.Close()
                End Try

                If co4 = 0 And wf000 = True Then
                ElseIf wf2 = True Then

                End If
            Next

            If wf000 = True Then
                co4 = co4 + 1
            End If
        End While
        t0b.Close()

        ' At this point count equals co5, one past the last detail row, so co moves there.
        If count > co Then
            co = count
        End If
        Catch
            ' The bare Catch takes every exception and cleans up. Throw then rethrows it to the
            ' caller with its original stack.
            quitExcel(excelapp, excelworkbook, excelworksheet)
            con1.Close()
            con2.Close()
            con3.Close()
            con4.Close()
            Throw
        End Try

        ' Excel is shown before saving, so the filled sheet stays on screen whether or not SaveAs
        ' succeeds.
        excelApp.Visible = True

        Try

            ' The file name ends with the current time formatted as day_month_year hour_minute,
            ' without leading zeros.
            excelWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Issuorder_report-_" & Format(DateTime.Now, "d_M_yyyy H_m"))

            ' The COM references are released on both the success and failure paths. The visible
            ' Excel instance is not quit here.
            releaseObject(excelApp)
            releaseObject(excelWorkBook)
            releaseObject(excelWorkSheet)
        Catch ex As Exception

            releaseObject(excelApp)
            releaseObject(excelWorkBook)
            releaseObject(excelWorkSheet)

        End Try


    End Function


    ''' <summary>
    ''' ReleaseComObject decrements the reference count of the runtime wrapper. Setting obj to
    ''' Nothing clears only this ByVal parameter, not the caller's variable. GC.Collect in Finally
    ''' runs whether or not the release throws.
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
    ''' Changing the id reloads cmbchallan, so it offers only the slips for that id.
    ''' </summary>
    Private Sub cmbid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbid.SelectedIndexChanged
        load_SlipNo()
    End Sub

    ''' <summary>
    ''' Empties, then refills, both the drop-down items and the autocomplete source with that id's
    ''' distinct slip numbers in order. The reader is closed on both paths. con must already be
    ''' open, and the result is the default False.
    ''' </summary>
    Function load_SlipNo() As Boolean
        cmbchallan.Items.Clear()
        cmbchallan.AutoCompleteCustomSource.Clear()
        Dim sql As String = "select distinct(slipno) from issueorder where id=@id order by slipno"
        Dim cmd As MySqlCommand
        Dim t As MySqlDataReader
        cmd = New MySqlCommand(sql, con)
        cmd.Parameters.AddWithValue("@id", cmbid.Text)
        t = cmd.ExecuteReader
        Try
            While t.Read
                cmbchallan.Items.Add(t.GetString(0))
                cmbchallan.AutoCompleteCustomSource.Add(t.GetString(0))
            End While
            t.Close()
        Catch ex As Exception
            t.Close()
        End Try

    End Function


    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        ' Hides the print panel.
        panelprint.Visible = False
    End Sub

    Private Sub CheckBox1_CheckedChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' Only when neither cbSubJobOrder nor CheckBox3 is checked does this run cm_feet on check
        ' or chk on uncheck.
        If Me.cbSubJobOrder.Checked = True Then
        ElseIf Me.CheckBox3.Checked = True Then
        Else
            If Me.CheckBox1.Checked = True Then
                cm_feet()
            Else
                chk()
            End If
        End If
        ' Both branches act the same: whichever of RadioButton1 and RadioButton5 is checked, the
        ' other one is set checked, so each change of CheckBox1 swaps them.
        If Me.CheckBox1.Checked = True Then
            If Me.RadioButton1.Checked = True Then
                Me.RadioButton5.Checked = True
            ElseIf Me.RadioButton5.Checked = True Then
                Me.RadioButton1.Checked = True
            End If
        Else
            If Me.RadioButton1.Checked = True Then
                Me.RadioButton5.Checked = True
            ElseIf Me.RadioButton5.Checked = True Then
                Me.RadioButton1.Checked = True
            End If
        End If
    End Sub

End Class
