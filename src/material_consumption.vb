' Builds a material consumption report for one slip number or one id. Order lines come from
' issueorder, or from recieved when RadioButton5 is checked; each line becomes a ListView1 row of
' area times quantity. Calculate turns ListView1 into per-material amounts in ListView2 and one
' total row per material in ListView4, and claculate_wastage then adds wastage to ListView4.
' by_slpno lists issued and credited material in ListView3, and Button1_Click sums those rows into
' ListView4 and works out the balance. The shared lists, ilen (set when a slip is selected) and
' count_iss/count_rec tie these steps together, so a slip must be selected before Button1 is
' pressed.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Public Class material_consumption
    ''' <summary>
    ''' id, osno and dat hold the first issueorder row for the selected slip or id, as set in
    ''' cmbslipno_SelectedIndexChanged.
    ''' </summary>
    Dim id, osno, dat As String
    ''' <summary>
    ''' Unit letter of the selected slip, taken from issueorder.len. "M", "F", "Y", "I" and "P" pick
    ''' the unit name passed to calculateArea. It is compared with each order's own len to decide
    ''' whether sizes must be converted. It is reset to "" when the selection lookup fails.
    ''' </summary>
    Dim ilen As String
    ''' <summary>
    ''' tno_list and the lists below are rebuilt for each order sheet (and each date in id mode) and
    ''' are index-aligned: entry i of isu_qnty, quality_list, design_list, color_list, size_list and
    ''' area_list all belong to tno_list(i).
    ''' </summary>
    Dim tno_list As New List(Of String)
    Dim isu_qnty As New List(Of String)
    Dim quality_list As New List(Of String)
    Dim design_list As New List(Of String)
    Dim color_list As New List(Of String)
    Dim size_list As New List(Of String)
    ''' <summary>
    ''' Sizes in the slip's unit, one per line, either copied unchanged or read from sizescale.
    ''' </summary>
    Dim calc_siz_list As New List(Of String)
    Dim area_list As New List(Of String)

    ''' <summary>
    ''' Set by by_slpno to the number of issued rows and credit rows it put in ListView3.
    ''' Button1_Click uses them to find each section: issued rows sit at 0..count_iss-1, their total
    ''' row at count_iss, and credit rows start at count_iss+1.
    ''' </summary>
    Dim count_iss As Integer = 0
    Dim count_rec As Integer = 0
    Private Sub material_consumption_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens in slip-number mode, so the combo starts with slip numbers and Panel2
        ' starts hidden.
        load_slipno()
        Panel2.Visible = False
    End Sub
    ''' <summary>
    ''' Fills cmbslipno with every distinct id in issueorder for id mode. Items and text are cleared
    ''' first so entries from the other mode do not remain. On a query error it shows the message
    ''' and closes the reader if one was opened.
    ''' </summary>
    Public Function load_id()
        Dim reader As MySqlDataReader
        Try
            Dim com As MySqlCommand
            Dim comquery As String = "select distinct(id) from issueorder"
            com = New MySqlCommand(comquery, con)
            reader = com.ExecuteReader
            cmbslipno.Items.Clear()
            cmbslipno.Text = ""
            While reader.Read
                cmbslipno.Items.Add(reader.GetValue(0))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same as load_id but lists distinct slip numbers; called on load and when RadioButton4 is
    ''' checked.
    ''' </summary>
    Public Function load_slipno()
        Dim reader As MySqlDataReader
        Try
            Dim com As MySqlCommand
            Dim comquery As String = "select distinct(slipno) from issueorder"
            com = New MySqlCommand(comquery, con)
            reader = com.ExecuteReader
            cmbslipno.Items.Clear()
            cmbslipno.Text = ""
            While reader.Read
                cmbslipno.Items.Add(reader.GetValue(0))
            End While
            reader.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' For each distinct osno on the slip, it collects the distinct tno values and sums their
    ''' quantities. It takes quality, design and color from sheetdetails and the first size row,
    ''' turns each size into an area, and appends one ListView1 row per tno. Calculate runs once at
    ''' the end over all rows.
    ''' </summary>
    Public Function LoadSlipData_byslipno() As Boolean
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        Dim comq As MySqlCommand
        Dim os_list As New List(Of String)
        os_list.Clear()
        Dim reader1 As MySqlDataReader
        Dim comquery As String
        ' RadioButton5 chooses the table (recieved when checked, issueorder otherwise), and every
        ' later query repeats the same choice so all values come from one table.
        If RadioButton5.Checked = False Then

            comquery = "select distinct(osno) from issueorder where slipno=@slipno"
        Else
            comquery = "select distinct(osno) from recieved where slipno=@slipno"
        End If
        comq = New MySqlCommand(comquery, con)
        comq.Parameters.AddWithValue("@slipno", cmbslipno.Text)
        reader1 = comq.ExecuteReader
        While reader1.Read
            os_list.Add(reader1.GetString(0))
        End While
        reader1.Close()

        For coos As Integer = 0 To os_list.Count - 1

            Dim comquery1, comquery2, comquery3 As String
            If RadioButton5.Checked = False Then
                comquery1 = "select distinct(tno) from issueorder where slipno=@slipno and osno=@osno"
            Else
                comquery1 = "select distinct(tno) from recieved where slipno=@slipno and osno=@osno"
            End If

            Dim com1 As MySqlCommand = New MySqlCommand(comquery1, con)
            com1.Parameters.AddWithValue("@slipno", cmbslipno.Text)
            com1.Parameters.AddWithValue("@osno", os_list(coos))
            Dim reader2 As MySqlDataReader = com1.ExecuteReader
            ' The per-line lists restart at index 0 for each order sheet, while ListView1 keeps
            ' growing across sheets.
            tno_list.Clear()
            isu_qnty.Clear()

            quality_list.Clear()
            design_list.Clear()
            size_list.Clear()
            color_list.Clear()
            area_list.Clear()

            While reader2.Read
                tno_list.Add(reader2.GetValue(0))
            End While
            reader2.Close()

            ' Sums every quantity row for the tno. Each string is converted implicitly and the sum
            ' is stored as Integer, so fractions are rounded: rows "4" and "2.5" give 6.5, which
            ' is stored as 6. A non-numeric value throws.
            For qnt As Integer = 0 To Me.tno_list.Count - 1
                If RadioButton5.Checked = False Then
                    comquery2 = "select quantity from issueorder where  slipno=@slipno and tno=@tno and osno=@osno"
                Else
                    comquery2 = "select quantity from recieved where  slipno=@slipno and tno=@tno and osno=@osno"
                End If

                Dim com2 As MySqlCommand = New MySqlCommand(comquery2, con)
                com2.Parameters.AddWithValue("@slipno", cmbslipno.Text)
                com2.Parameters.AddWithValue("@tno", tno_list.Item(qnt))
                com2.Parameters.AddWithValue("@osno", os_list(coos))
                Dim reader3 As MySqlDataReader = com2.ExecuteReader
                Dim qnty As Integer = 0
                While reader3.Read
                    qnty = qnty + reader3.GetString(0)
                End While
                reader3.Close()
                isu_qnty.Add(qnty)
            Next

            For qnt As Integer = 0 To tno_list.Count - 1
                'quality,design,color,siz 

                comquery2 = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"

                Dim com2 As MySqlCommand = New MySqlCommand(comquery2, con)
                com2.Parameters.AddWithValue("@osno", os_list(coos))
                com2.Parameters.AddWithValue("@tno", tno_list.Item(qnt))
                Dim reader3 As MySqlDataReader = com2.ExecuteReader
                ' Only the first sheetdetails row is used. If none matches, GetValue throws after
                ' Finally closes the reader, and the exception leaves this function.
                Try
                    reader3.Read()

                    Me.quality_list.Add(reader3.GetValue(0))
                    Me.design_list.Add(reader3.GetValue(1))
                    Me.color_list.Add(reader3.GetValue(2))
                Finally
                    reader3.Close()
                End Try

                ' The size comes from the paymode column for issues and from recievedsiz for
                ' receipts. Exit While keeps only the first row; a tno with no row adds nothing to
                ' size_list.
                If RadioButton5.Checked = False Then
                    comquery2 = "select paymode from issueorder where  slipno=@slipno and tno=@tno and osno=@osno"
                Else
                    comquery2 = "select recievedsiz from recieved where  slipno=@slipno and tno=@tno and osno=@osno"
                End If

                com2 = New MySqlCommand(comquery2, con)
                com2.Parameters.AddWithValue("@slipno", cmbslipno.Text)
                com2.Parameters.AddWithValue("@tno", tno_list.Item(qnt))
                com2.Parameters.AddWithValue("@osno", os_list(coos))
                reader3 = com2.ExecuteReader
                While reader3.Read

                    Me.size_list.Add(reader3.GetString(0))

                    Exit While
                End While
                reader3.Close()
            Next

            ' The order's unit letter comes from the first len row for this osno and slip. Read is
            ' not checked, so an order with no row throws at GetValue.
            Dim len As String = ""
            If RadioButton5.Checked = False Then

                comquery2 = "select len from issueorder where osno=@osno and slipno=@slipno"

            Else

                comquery2 = "select len from recieved where osno=@osno and slipno=@slipno"

            End If
            Dim comlen As MySqlCommand = New MySqlCommand(comquery2, con)
            comlen.Parameters.AddWithValue("@osno", os_list(coos))
            comlen.Parameters.AddWithValue("@slipno", cmbslipno.Text)
            Dim readerlen As MySqlDataReader = comlen.ExecuteReader
            readerlen.Read()
            len = readerlen.GetValue(0)
            readerlen.Close()
            calc_siz_list.Clear()

            ' When the order's unit matches the slip's unit, sizes are used as they are. If ilen
            ' is none of the five letters, calculateArea is not called and the cAREA value from an
            ' earlier call is appended again.
            If ilen = len Then
                For size As Integer = 0 To Me.size_list.Count - 1

                    calc_siz_list.Add(size_list(size))
                    If ilen = "M" Then
                        calculateArea(size_list(size), "Meter")
                    ElseIf ilen = "F" Then
                        calculateArea(size_list(size), "Feet")
                    ElseIf ilen = "Y" Then
                        calculateArea(size_list(size), "Yard")
                    ElseIf ilen = "I" Then
                        calculateArea(size_list(size), "Inch")
                    ElseIf ilen = "P" Then
                        calculateArea(size_list(size), "Piece")
                    End If

                    area_list.Add(cAREA)
                Next
            Else
                For siz As Integer = 0 To Me.size_list.Count - 1
                    Dim comquery5 As String = "select " & ilen & "size from sizescale where " & len & "size=@size"
                    Dim com5 As MySqlCommand = New MySqlCommand(comquery5, con)
                    com5.Parameters.AddWithValue("@size", size_list(siz))
                    Dim reader5 As MySqlDataReader = com5.ExecuteReader
                    While reader5.Read
                        calc_siz_list.Add(reader5.GetValue(0))

                        If ilen = "M" Then
                            calculateArea(reader5.GetValue(0), "Meter")
                        ElseIf ilen = "F" Then
                            calculateArea(reader5.GetValue(0), "Feet")
                        ElseIf ilen = "I" Then
                            calculateArea(reader5.GetValue(0), "Inch")
                        ElseIf ilen = "P" Then
                            calculateArea(reader5.GetValue(0), "Piece")
                        Else
                            calculateArea(reader5.GetValue(0), "Yard")
                        End If

                        area_list.Add(cAREA)
                        Exit While
                    End While
                    ' A size that sizescale does not list gets an area of 0, so area_list stays
                    ' index-aligned with tno_list.
                    If Not reader5.HasRows Then area_list.Add(0)
                    reader5.Close()
                Next
            End If
            ' ListView1 columns are 0 quality, 1 design, 2 color, 3 size, 4 area times quantity
            ' and 5 quantity. Column 4 multiplies the stored strings numerically, so area "6" and
            ' quantity "10" give 60.
            For qnt As Integer = 0 To Me.tno_list.Count - 1
                ListView1.Items.Add(quality_list.Item(qnt))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list.Item(qnt))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list.Item(qnt))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list.Item(qnt))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list.Item(qnt) * isu_qnty.Item(qnt))
                ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(isu_qnty.Item(qnt))
            Next
        Next
        Calculate()
    End Function
    ''' <summary>
    ''' Id-mode version of LoadSlipData_byslipno. It also narrows rows to dates between Datfrom and
    ''' Datto, sorts those dates, and builds ListView1 rows for each order sheet and date pair.
    ''' Sizes are never converted through sizescale here. Calculate runs once at the end.
    ''' </summary>
    Public Function LoadSlipData_byid() As Boolean
        Dim com2 As MySqlCommand
        Dim com3 As MySqlCommand
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        Dim os_list As New List(Of String)
        os_list.Clear()
        Dim oss_list As New List(Of String)
        Dim reader1 As MySqlDataReader
        Dim comquery As String
        Dim comquery0, comquery1, comquery2, comquery3 As String

        If RadioButton5.Checked = False Then
            comquery = "select distinct(osno) from issueorder where id=@id"
        Else
            comquery = "select distinct(osno) from recieved where id=@id"
        End If

        Dim com1 As MySqlCommand = New MySqlCommand(comquery, con)
        com1.Parameters.AddWithValue("@id", cmbslipno.Text)
        reader1 = com1.ExecuteReader

        While reader1.Read
            os_list.Add(reader1.GetString(0))
        End While
        reader1.Close()
        Dim dattt As MySqlDataReader
        If RadioButton5.Checked = False Then
            comquery0 = "select distinct(dat) from issueorder where id=@id"
        Else
            comquery0 = "select distinct(recdate) from recieved where id=@id"

        End If


        com3 = New MySqlCommand(comquery0, con)
        com3.Parameters.AddWithValue("@id", cmbslipno.Text)
        dattt = com3.ExecuteReader
        While dattt.Read
            ' A date is kept only when CheckGreaterMonth returns True for (Datfrom, date) and for
            ' (date, Datto); both checks must pass.
            If CheckGreaterMonth(Datfrom.Text, dattt.GetValue(0)) = True And CheckGreaterMonth(dattt.GetValue(0), Datto.Text) = True Then
                oss_list.Add(dattt.GetString(0))
            End If

        End While
        dattt.Close()
        Dim dd As String
        ' Bubble sort over oss_list. Pass kk compares adjacent pairs up to index Count-kk and
        ' swaps a pair when CheckGreaterMonth(previous, current) is not True. Three dates take two
        ' passes with two and then one comparison. Afterwards each adjacent pair satisfies
        ' CheckGreaterMonth.
        For kk As Integer = 1 To oss_list.Count - 1

            For jj As Integer = 1 To oss_list.Count - kk


                If CheckGreaterMonth(oss_list.Item(jj - 1), oss_list.Item(jj)) = True Then

                Else
                    dd = oss_list.Item(jj)

                    oss_list.Item(jj) = oss_list.Item(jj - 1)
                    oss_list.Item(jj - 1) = dd
                End If

            Next
        Next


        Dim oscount As Integer = 0
        Dim dat As Integer = 0
        Dim osdt As Boolean = 0
        com2 = New MySqlCommand
        Dim ISSO As String = ""
        Dim ilens As Integer = 0
        ' Each order sheet is paired with each kept date, so a sheet issued on two dates yields
        ' two separate groups of ListView1 rows.
        For qs As Integer = 0 To os_list.Count - 1

            For ts As Integer = 0 To oss_list.Count - 1


                osdt = False
                If RadioButton5.Checked = False Then
                    comquery1 = "select distinct(tno) from issueorder where id=@id and osno=@osno and dat=@dat"
                Else
                    comquery1 = "select distinct(tno) from recieved where id=@id and osno=@osno and recdate=@dat"

                End If
                com2 = New MySqlCommand(comquery1, con)
                com2.Parameters.AddWithValue("@id", cmbslipno.Text)
                com2.Parameters.AddWithValue("@osno", os_list(qs))
                com2.Parameters.AddWithValue("@dat", oss_list(ts))
                Dim reader2 As MySqlDataReader = com2.ExecuteReader
                tno_list.Clear()
                isu_qnty.Clear()

                Me.quality_list.Clear()
                design_list.Clear()
                size_list.Clear()
                color_list.Clear()

                area_list.Clear()


                While reader2.Read
                    osdt = True
                    tno_list.Add(reader2.GetValue(0))
                End While
                reader2.Close()
                ' Pairs with no tno rows are skipped before the len lookup. That lookup reads a
                ' row without checking Read and would throw on an empty pair.
                If osdt = False Then
                    Continue For
                End If

                For qnt As Integer = 0 To tno_list.Count - 1
                    If RadioButton5.Checked = False Then
                        comquery2 = "select quantity from issueorder where  id=@id and tno=@tno and osno=@osno  and dat=@dat"
                    Else
                        comquery2 = "select quantity from recieved where  id=@id and tno=@tno and osno=@osno  and recdate=@dat"

                    End If

                    ' com2.Connection is con, assigned when com2 was created for this pair.
                    Dim com4 As MySqlCommand = New MySqlCommand(comquery2, com2.Connection)
                    com4.Parameters.AddWithValue("@id", cmbslipno.Text)
                    com4.Parameters.AddWithValue("@tno", tno_list.Item(qnt))
                    com4.Parameters.AddWithValue("@osno", os_list(qs))
                    com4.Parameters.AddWithValue("@dat", oss_list(ts))
                    Dim reader3 As MySqlDataReader = com4.ExecuteReader
                    Dim qnty As Integer = 0
                    While reader3.Read

                        qnty = qnty + reader3.GetString(0)


                    End While
                    reader3.Close()
                    isu_qnty.Add(qnty)
                Next

                For qnt As Integer = 0 To tno_list.Count - 1
                    'quality,design,color,siz

                    comquery2 = "select quality,design,color,siz from sheetdetails where osno=@osno and tno=@tno"

                    Dim com4 As MySqlCommand = New MySqlCommand(comquery2, con)
                    com4.Parameters.AddWithValue("@osno", os_list(qs))
                    com4.Parameters.AddWithValue("@tno", tno_list.Item(qnt))
                    Dim reader3 As MySqlDataReader = com4.ExecuteReader
                    ' Unlike the slip-number path, a missing sheetdetails row here adds nothing
                    ' instead of throwing, since the While loop simply does not run.
                    While reader3.Read
                        Me.quality_list.Add(reader3.GetValue(0))
                        Me.design_list.Add(reader3.GetValue(1))
                        Me.color_list.Add(reader3.GetValue(2))
                        Exit While
                    End While
                    reader3.Close()

                    If RadioButton5.Checked = False Then
                        comquery2 = "select paymode from issueorder where  id=@id and tno=@tno and osno=@osno and dat=@dat"
                    Else
                        comquery2 = "select recievedsiz from recieved where  id=@id and tno=@tno and osno=@osno and recdate=@dat"
                    End If

                    com4 = New MySqlCommand(comquery2, con)
                    com4.Parameters.AddWithValue("@id", cmbslipno.Text)
                    com4.Parameters.AddWithValue("@tno", tno_list.Item(qnt))
                    com4.Parameters.AddWithValue("@osno", os_list(qs))
                    com4.Parameters.AddWithValue("@dat", oss_list(ts))
                    reader3 = com4.ExecuteReader


                    While reader3.Read
                        Me.size_list.Add(reader3.GetString(0))

                        Exit While
                    End While
                    reader3.Close()
                Next


                'code for new unit calculation 
                ISSO = ""
                If RadioButton5.Checked = False Then
                    comquery2 = "select len from issueorder where osno=@osno and id=@id and dat=@dat"

                Else
                    comquery2 = "select len from recieved where osno=@osno and id=@id and recdate=@dat"

                End If
                Dim comlen As MySqlCommand = New MySqlCommand(comquery2, con)
                comlen.Parameters.AddWithValue("@osno", os_list(qs))
                comlen.Parameters.AddWithValue("@id", cmbslipno.Text)
                comlen.Parameters.AddWithValue("@dat", oss_list(ts))
                Dim readerlen As MySqlDataReader = comlen.ExecuteReader
                readerlen.Read()
                ISSO = readerlen.GetValue(0)
                readerlen.Close()

                calc_siz_list.Clear()

                ' Every size goes to calculateArea unchanged with the unit picked by ilen; no
                ' sizescale conversion takes place on this path.
                For size As Integer = 0 To Me.size_list.Count - 1

                    calc_siz_list.Add(size_list(size))
                    If ilen = "M" Then
                        calculateArea(size_list(size), "Meter")
                    ElseIf ilen = "F" Then
                        calculateArea(size_list(size), "Feet")
                    ElseIf ilen = "Y" Then
                        calculateArea(size_list(size), "Yard")
                    ElseIf ilen = "I" Then
                        calculateArea(size_list(size), "Inch")
                    ElseIf ilen = "P" Then
                        calculateArea(size_list(size), "Piece")
                    End If

                    area_list.Add(cAREA)
                Next


                'end of new unit calculation code
                For qnt As Integer = 0 To Me.tno_list.Count - 1
                    ListView1.Items.Add(quality_list.Item(qnt))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(design_list.Item(qnt))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(color_list.Item(qnt))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(size_list.Item(qnt))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(area_list.Item(qnt) * isu_qnty.Item(qnt))
                    ListView1.Items(ListView1.Items.Count - 1).SubItems.Add(isu_qnty.Item(qnt))
                Next
            Next
        Next
        Calculate()
    End Function
    ''' <summary>
    ''' Fills ListView3 with issuedmaterial rows, a "Total." row, creditmaterial rows and a second
    ''' "Total." row, and resets count_iss and count_rec. In id mode (RadioButton3) rows are matched
    ''' on id and filtered by date. Otherwise issues match slipno and credits match challan.
    ''' </summary>
    Public Function by_slpno()
        ListView3.Items.Clear()
        Dim com3 As MySqlCommand
        Dim com4 As MySqlCommand

        Dim od As String = ""
        Dim re As String = ""
        count_iss = 0
        count_rec = 0
        Dim com As MySqlCommand
        Dim comquery As String
        Dim reader As MySqlDataReader

        If RadioButton3.Checked = True Then
            comquery = "select * from issuedmaterial where id=@slipno"
        Else

            comquery = "select * from issuedmaterial where slipno=@slipno"
        End If

        com = New MySqlCommand(comquery, con)
        com.Parameters.AddWithValue("@slipno", cmbslipno.Text)
        reader = com.ExecuteReader

        Dim count As Integer = 0
        Dim topval As Decimal = 0.0
        Dim k As Integer = 0
        Dim issued As Boolean = False
        While reader.Read


            If RadioButton3.Checked = True Then
                ' Rows outside Datfrom..Datto jump to ENDDD, which sits just before End While, so
                ' the loop moves on to the next row without adding anything.
                If CheckGreaterMonth(Datfrom.Text, reader.GetValue(4)) = True And CheckGreaterMonth(reader.GetValue(4), Datto.Text) = True Then

                Else
                    GoTo ENDDD
                End If
            End If

            ' ListView3 was cleared above, so k always equals the index of the row just added.
            ' Issued rows put their quantity (field 7) in column 4 and "0.00" in column 5;
            ' Button1_Click matches rows on columns 2 and 3.
            ListView3.Items.Add(reader.GetString(3))
            ListView3.Items(k).SubItems.Add(reader.GetString(4))
            ListView3.Items(k).SubItems.Add(reader.GetString(5))
            ListView3.Items(k).SubItems.Add(reader.GetString(6))
            ListView3.Items(k).SubItems.Add(reader.GetString(7))
            ListView3.Items(k).SubItems.Add("0.00")
            ListView3.Items(k).SubItems.Add(reader.GetString(1))
            ListView3.Items(k).SubItems.Add(reader.GetString(0))
            ListView3.Items(k).SubItems.Add(reader.GetString(2))
            count = count + 1

            ' topval adds the quantity string numerically; a non-numeric value throws and stops
            ' the method.
            topval = topval + reader.GetString(7)
            count_iss = count_iss + 1

            k = k + 1

ENDDD:

        End While
        reader.Close()

        ' The issued total row lands at index k, which equals count_iss. With 3 issued rows the
        ' indexes run 0 to 2, the total is at 3, and credit rows start at 4.
        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items(k).SubItems.Add(count & "  Items")
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add(Format(topval, "0.00"))
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add("")
        k = k + 1

        count = 0
        topval = 0

        If RadioButton3.Checked = True Then
            comquery = "select * from creditmaterial where id=@slipno"
        Else

            comquery = "select * from creditmaterial where challan=@slipno"
        End If

        com = New MySqlCommand(comquery, con)
        com.Parameters.AddWithValue("@slipno", cmbslipno.Text)
        reader = com.ExecuteReader

        While reader.Read

            If RadioButton3.Checked = True Then
                If CheckGreaterMonth(Datfrom.Text, reader.GetValue(2)) = True And CheckGreaterMonth(reader.GetValue(2), Datto.Text) = True Then

                Else
                    GoTo ENDDD1
                End If
            End If

            ' Credit rows reverse the layout: column 4 is "0.00" and column 5 holds the credited
            ' quantity (field 5). The date filter here reads field 2 rather than field 4.
            ListView3.Items.Add(reader.GetString(8))
            ListView3.Items(k).SubItems.Add(reader.GetString(2))
            ListView3.Items(k).SubItems.Add(reader.GetString(3))
            ListView3.Items(k).SubItems.Add(reader.GetString(4))
            ListView3.Items(k).SubItems.Add("0.00")
            ListView3.Items(k).SubItems.Add(reader.GetString(5))
            ListView3.Items(k).SubItems.Add("-")
            ListView3.Items(k).SubItems.Add(reader.GetString(0))
            ListView3.Items(k).SubItems.Add(reader.GetString(1))

            count = count + 1
            topval = topval + reader.GetString(5)
            k = k + 1

            count_rec = count_rec + 1
ENDDD1:

        End While
        reader.Close()

        ListView3.Items.Add("Total.")
        ListView3.Items(k).BackColor = Color.LightSkyBlue
        ListView3.Items(k).SubItems.Add(count & "  Items")
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add(Format(topval, "0.00"))
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add("")
        ListView3.Items(k).SubItems.Add("")

    End Function
    ''' <summary>
    ''' Clears all four lists so Calculate appends fresh ListView4 rows, then loads ListView1
    ''' through ListView4 in the chosen mode. It then fills ListView4 column 1 with issued totals
    ''' and column 2 with credited totals, and column 4 with the balance.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click


        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ListView3.Items.Clear()
        ListView4.Items.Clear()


        If RadioButton4.Checked = True Then
            LoadSlipData_byslipno()
        Else
            LoadSlipData_byid()
        End If

        ''=========================================================================

        by_slpno()

        Dim k As Integer = 0
        Dim j As Integer = 0
        Dim m As Integer = 0
        Dim totalmaterial As Decimal = 0.0

        Try
            totalmaterial = 0.0
            For i = 0 To ListView4.Items.Count - 1

                ' Sums column 4 of issued rows whose "column2 column3" text equals the ListView4
                ' row text, the same "material submaterial" form Calculate builds.
                For k = 0 To count_iss - 1

                    If ListView3.Items(k).SubItems(2).Text & " " & ListView3.Items(k).SubItems(3).Text = ListView4.Items(i).Text Then
                        totalmaterial = totalmaterial + ListView3.Items(k).SubItems(4).Text
                    End If


                Next
                ListView4.Items(i).SubItems(1).Text = totalmaterial
                ' Setting a Decimal to Nothing resets it to 0 before the next ListView4 row.
                totalmaterial = Nothing
            Next

            totalmaterial = Nothing
            Dim tpc As String = ""

            For i = 0 To ListView4.Items.Count - 1

                ' Sums column 5 of credit rows. The range starts after the issued total row and
                ' ends at the credit total row, whose empty columns 2 and 3 join to a single
                ' space.
                For k = count_iss + 1 To count_iss + count_rec + 1
                    If ListView3.Items(k).SubItems(2).Text & " " & ListView3.Items(k).SubItems(3).Text = ListView4.Items(i).Text Then
                        totalmaterial = totalmaterial + ListView3.Items(k).SubItems(5).Text
                    End If
                Next

                ListView4.Items(i).SubItems(2).Text = totalmaterial
                totalmaterial = Nothing
            Next
        Catch ex As Exception
            Debug.Print(ex.Message)

        End Try
        totalmaterial = Nothing
        Dim ix As Decimal = 0.0
        Try


            For i As Integer = 0 To ListView4.Items.Count - 1

                ' Net issued is issued minus credited, and column 4 is column 3 minus that. For
                ' example, requirement 12, issued 10 and credited 2 give net 8 and balance 4.
                ix = ListView4.Items(i).SubItems(1).Text - ListView4.Items(i).SubItems(2).Text
                ListView4.Items(i).SubItems(4).Text = ListView4.Items(i).SubItems(3).Text - ix
                ix = Nothing
            Next
        Catch ex As Exception
            Debug.Print(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' Opens the report template in Excel and makes it visible. It writes the heading and slip
    ''' labels into rows 4 to 7 and ListView4 columns 0 to 4 from row 10 down, columns 2 to 6. It
    ''' then saves a copy under XL_Report. Any failure before the save shows a generic message box.
    ''' </summary>
    Function print() As Boolean
        Try
            Dim oXL As Microsoft.Office.Interop.Excel.Application
            Dim oWB As Microsoft.Office.Interop.Excel.Workbook
            Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
            oXL = New Microsoft.Office.Interop.Excel.ApplicationClass
            oWB = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Mat_Consump_report.xls")
            oSheet = oWB.Worksheets("sheet1")
            oXL.Application.Visible = True

            Dim r As Double


            Dim iCD As Double


            Dim rowcount As Integer = 10

            Dim quaitycount As Integer = 0
            Dim count As Integer = 0
            r = 0


            oSheet.Cells(4, 1) = "Material Requirements"
            oSheet.Cells(6, 1) = "Slip No : " & cmbslipno.Text
            oSheet.Cells(6, 5) = lblosno.Text
            oSheet.Cells(7, 1) = lblisuto.Text
            oSheet.Cells(7, 5) = lblisudate.Text




            Dim quality As String = ""
            Dim design As String = ""

            For i = 0 To ListView4.Items.Count - 1
                oSheet.Cells(rowcount, 2) = " " & ListView4.Items(i).Text
                oSheet.Cells(rowcount, 3) = ListView4.Items(i).SubItems(1).Text
                oSheet.Cells(rowcount, 4) = ListView4.Items(i).SubItems(2).Text
                oSheet.Cells(rowcount, 5) = ListView4.Items(i).SubItems(3).Text
                oSheet.Cells(rowcount, 6) = ListView4.Items(i).SubItems(4).Text
                rowcount = rowcount + 1
            Next

            Try
                ' The file name is "Mat_Req_" plus the current time in "d_M_yyyy H_m" form, so two
                ' saves in the same minute get the same name.
                oWB.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ Mat_Req_" & Format(Date.Now, "d_M_yyyy H_m"))
            Catch ex As Exception
                MsgBox(ex.Message)
            Finally
                ' The COM objects are released after SaveAs, whether it succeeds or fails.
                releaseObject(oXL)
                releaseObject(oWB)
                releaseObject(oSheet)
            End Try
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")

        End Try


    End Function

    ''' <summary>
    ''' Releases one COM reference and forces a collection whether or not the release succeeded.
    ''' Setting obj to Nothing clears only this ByVal parameter, not the caller's variable.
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
    ''' Builds ListView2 from ListView1. Each line gets a blue header row and one row per matching
    ''' material setting, where the amount is the setting factor (column 4) times area times
    ''' quantity. For example, factor 0.25 and 60 give 15.000. It then totals each distinct material
    ''' and submaterial pair, adds a green total row, appends a ListView4 row and runs
    ''' claculate_wastage.
    ''' </summary>
    Function Calculate() As Boolean

        Dim pc As String
        Dim len_Sp As String
        Dim total_paise As Decimal = 0
        ListView2.Items.Clear()
        Dim query_data As List(Of String) = New List(Of String)
        query_data.Clear()
        Dim Found As Boolean = False
        Dim IFOUND As Integer = 0
        Dim condt As Integer = 0

        Dim tot_qty As Decimal = 0
        Dim com As MySqlCommand = New MySqlCommand
        Dim calc As Boolean = False
        Dim execu As String
        For i As Integer = 0 To ListView1.Items.Count - 1

            tot_qty = 0
            calc = False


            ListView2.Items.Add(ListView1.Items(i).SubItems(0).Text & "     " & ListView1.Items(i).SubItems(3).Text)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightSkyBlue
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems(1).Text)
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(ListView1.Items(i).SubItems(2).Text)
            tot_qty = ListView1.Items(i).SubItems(4).Text
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(tot_qty, "0.00"))

            ' RadioButton1 matches settings on quality alone; otherwise materialsetting2 must
            ' match quality, design and color.
            If RadioButton1.Checked = True Then
                execu = "select * from materialsetting where quality=@quality"
            Else
                execu = "select * from materialsetting2 where quality=@quality and design=@design and color=@color"
            End If

            com = New MySqlCommand(execu, con)
            com.Parameters.AddWithValue("@quality", ListView1.Items(i).Text)
            com.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(1).Text)
            com.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(2).Text)
            Dim readerd As MySqlDataReader = com.ExecuteReader

            While readerd.Read()
                calc = True
                ListView2.Items.Add(readerd.GetValue(2))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(readerd.GetValue(3))
                ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format((readerd.GetValue(4) * ListView1.Items(i).SubItems(4).Text), "0.000"))


                Found = False
                ' query_data collects each distinct material and submaterial pair once, in
                ' first-seen order; later rows are checked against it by linear search.
                If IFOUND = 0 Then

                    ' Keys join material and submaterial with a null character. The split below
                    ' cuts at the first null character, which material names do not contain.
                    query_data.Add(readerd.GetString(2) & vbNullChar & readerd.GetString(3))
                    IFOUND = IFOUND + 1
                Else
                    For k As Integer = 0 To query_data.Count - 1
                        If query_data.Item(k) = readerd.GetString(2) & vbNullChar & readerd.GetString(3) Then
                            Found = True
                            Exit For
                        End If
                    Next
                    If Found = False Then
                        query_data.Add(readerd.GetString(2) & vbNullChar & readerd.GetString(3))

                    End If
                End If

            End While
            readerd.Close()
            ListView2.Items.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("--------")

        Next
        Dim kkk As Integer = 0

        Dim ifflag As Integer = 0

        Dim tot_qtyt As Decimal = 0

        ' Each key is split at its null character back into material (pc) and submaterial
        ' (len_Sp).
        For m As Integer = 0 To query_data.Count - 1

            Dim len As Integer = 1
            For n As Integer = 1 To query_data.Item(m).Length

                If Mid(query_data.Item(m), n, 1) = vbNullChar Then
                    pc = Mid(query_data.Item(m), 1, n - 1)
                    len_Sp = Mid(query_data.Item(m), n + 1)
                    Exit For
                End If
            Next
            ' Adds column 2 of every ListView2 row whose first two columns equal the pair. Amounts
            ' for the same material from different ListView1 lines combine into one total.
            For ll As Integer = 0 To ListView2.Items.Count - 1
                If pc = ListView2.Items(ll).SubItems(0).Text And len_Sp = ListView2.Items(ll).SubItems(1).Text Then
                    tot_qtyt = tot_qtyt + ListView2.Items(ll).SubItems(2).Text

                End If
            Next

            total_paise = 0
            total_paise = tot_qtyt

            ListView2.Items.Add("TOTAL  " & pc & " " & len_Sp)
            ListView2.Items(ListView2.Items.Count - 1).BackColor = Color.LightGreen
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add(Format(total_paise, "0.000"))
            ListView2.Items(ListView2.Items.Count - 1).SubItems.Add("")
            ' ListView4 columns are 0 "material submaterial", 1 issued, 2 credited, 3 requirement,
            ' 4 balance and 5 wastage; only the requirement is known here, and the rest start at
            ' "0.00".
            If ListView4.Items.Count = 0 Then
                ListView4.Items.Add(pc & " " & len_Sp)
                ListView4.Items(0).SubItems.Add("0.00")
                ListView4.Items(0).SubItems.Add("0.00")
                ListView4.Items(0).SubItems.Add(Format(total_paise, "0.000"))
                ListView4.Items(0).SubItems.Add("0.00")
                ListView4.Items(0).SubItems.Add("0.00")
            Else
                ListView4.Items.Add(pc & " " & len_Sp)
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add("0.00")
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add("0.00")
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add(Format(total_paise, "0.000"))
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add("0.00")
                ListView4.Items(ListView4.Items.Count - 1).SubItems.Add("0.00")


            End If
            tot_qtyt = Nothing
        Next
        claculate_wastage()
    End Function
    ''' <summary>
    ''' For each ListView4 row, it splits the text at the first space into material and submaterial
    ''' and reads the wastage percent from the settings table chosen by RadioButton1. It writes
    ''' requirement times percent over 100 to column 5. A material name that contains a space is
    ''' split inside the name, and rows without a space are skipped.
    ''' </summary>
    Public Function claculate_wastage()
        Dim rdr As MySqlDataReader
        Dim condid As Boolean = False
        Dim gvalindex As Integer = 0
        Dim itmm As String = ""
        Dim ite, cm_id As String

        Dim wast, icons, iwast As Decimal
        iwast = 0
        icons = 0
        wast = 0
        condid = False
        For i As Integer = 0 To ListView4.Items.Count - 1
            condid = False
            itmm = ""
            cm_id = ""
            ite = ListView4.Items(i).Text

            For k As Integer = 1 To ite.Length
                If Mid(ite, k, 1) = " " Then
                    condid = True

                    itmm = Mid(ite, 1, k - 1)
                    cm_id = Mid(ite, k + 1)
                    Exit For

                End If

            Next

            If condid = True Then
                itmm = Trim(itmm)
                cm_id = Trim(cm_id)
                Dim comrd As String
                Dim com As MySqlCommand
                Try


                    If RadioButton1.Checked = True Then
                        comrd = "select distinct(wastage) from materialsetting where  material=@material and submaterial=@submaterial"
                    Else
                        comrd = "select distinct(wastage) from materialsetting2 where  material=@material and submaterial=@submaterial"
                    End If

                    com = New MySqlCommand(comrd, con)
                    com.Parameters.AddWithValue("@material", itmm)
                    com.Parameters.AddWithValue("@submaterial", cm_id)
                    rdr = com.ExecuteReader()
                    ' With several distinct wastage values, the last one read is used.
                    While rdr.Read
                        iwast = rdr.GetString(0)
                    End While
                    rdr.Close()

                    Try
                        icons = ListView4.Items(i).SubItems(3).Text
                        ' Requirement 15.000 and wastage "4" give 0.600. Format returns a string
                        ' that converts back into the Decimal.
                        wast = Format((icons * iwast) / 100, "0.000")

                        ListView4.Items(i).SubItems(5).Text = wast
                        wast = Nothing
                        iwast = Nothing
                        icons = Nothing

                    Catch ex As Exception
                    End Try
                Catch ex As Exception
                    If rdr IsNot Nothing Then rdr.Close()
                End Try
            End If
        Next
    End Function

    ''' <summary>
    ''' Reads the first issueorder row for the selected id or slip number, even in receipt mode. It
    ''' fills the three labels and stores id, osno, dat and ilen. On failure it clears the labels
    ''' and sets ilen to "", which the loading methods then compare against each order's unit.
    ''' </summary>
    Private Sub cmbslipno_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbslipno.SelectedIndexChanged
        Dim reader2 As MySqlDataReader
        Try
            Dim comquery As String
            If RadioButton3.Checked = True Then


                comquery = "select id,osno,dat,len from issueorder where id=@slipno"

            Else
                comquery = "select id,osno,dat,len from issueorder where slipno=@slipno"

            End If


            Dim com As MySqlCommand = New MySqlCommand(comquery, con)
            com.Parameters.AddWithValue("@slipno", cmbslipno.Text)
            reader2 = com.ExecuteReader
            reader2.Read()
            lblisuto.Text = "Issued To : " & reader2.GetValue(0)
            lblosno.Text = "Order Sheet No. : " & reader2.GetValue(1)
            lblisudate.Text = "Issued Date : " & reader2.GetValue(2)
            id = reader2.GetValue(0)
            osno = reader2.GetValue(1)
            dat = reader2.GetValue(2)
            ilen = reader2.GetValue(3)
            reader2.Close()


        Catch ex As Exception
            MsgBox(ex.Message)
            lblisuto.Text = ""
            lblosno.Text = ""
            lblisudate.Text = ""
            ilen = ""
            If reader2 IsNot Nothing Then reader2.Close()
        End Try

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Panel2.Visible = True

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Me.Panel2.Visible = False
    End Sub

    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel2.Visible = False
    End Sub

    ''' <summary>
    ''' Closes the form.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows Panel2; Button3 hides it again.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Panel2.Visible = True
    End Sub

    ''' <summary>
    ''' Exports the current ListView4 to Excel.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        print()
    End Sub

    ''' <summary>
    ''' Id mode shows the date range pickers, which the id-based loading and by_slpno use to filter
    ''' rows, and reloads the combo with ids.
    ''' </summary>
    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        If RadioButton3.Checked = True Then
            Label2.Text = "Select Id"
            Label45.Visible = True
            Label45.Visible = True
            Datfrom.Visible = True
            Datto.Visible = True

            load_id()

        End If
    End Sub

    ''' <summary>
    ''' Slip mode hides the date pickers, since the slip-number paths do not filter by date, and
    ''' reloads slip numbers.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            Label2.Text = "Select SlipNo"
            Label45.Visible = False
            Label45.Visible = False
            Datfrom.Visible = False
            Datto.Visible = False
            load_slipno()

        End If
    End Sub

    ''' <summary>
    ''' Only renames ListView4 column 3 to match the table the loaders read: "Consumed" for recieved
    ''' and "Requirement" for issueorder.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked = True Then
            ListView4.Columns(3).Text = "Consumed"
        Else
            ListView4.Columns(3).Text = "Requirement"

        End If
    End Sub
End Class
