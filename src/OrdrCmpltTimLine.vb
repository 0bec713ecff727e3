' Keeps a seven-stage timeline for one order and reports progress against it. Nine combo boxes
' (buyer code, order number, seven day counts) and fourteen date pickers are saved as one 23-value
' ordertimeline row, and are reloaded when an order is picked from ComboBox2. In each stage,
' pressing Enter in the day box or setting a new start date sets the end picker to the start date
' plus that many days. The Excel report walks the order's tno values through production tables and
' marks each line against a stage date. All queries share TORVAVIK.components.con, so each reader
' is closed before the next command runs.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
''' <summary>
''' The form declares no fields of its own. Every value lives in its controls or in the shared
''' connections TORVAVIK.components.con and con1. Code here runs commands on con without opening it,
''' so con must already be open, while con1 is opened and closed locally by the report.
''' </summary>
Public Class OrdrCmpltTimLine
    Private Sub OrdrCmpltTimLine_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Fills the two lookup boxes before any handler reads them. ComboBox2's list is what
        ' drives load_data through SelectedIndexChanged.
        load_buyer()
    End Sub

    Private Sub Label3_Click(sender As System.Object, e As System.EventArgs) Handles Label3.Click

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        ' Clears only the nine text boxes; the fourteen date pickers keep whatever dates they
        ' showed.
        ComboBox1.Text = ""
        ComboBox2.Text = ""
        ComboBox3.Text = ""
        ComboBox4.Text = ""
        ComboBox5.Text = ""
        ComboBox6.Text = ""
        ComboBox7.Text = ""
        ComboBox8.Text = ""
        ComboBox9.Text = ""
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click


        ' All nine boxes must be non-empty. The day boxes are not checked for being numbers here,
        ' so any non-blank text is stored as typed.
        If ComboBox1.Text = "" Or ComboBox2.Text = "" Or ComboBox3.Text = "" Or ComboBox4.Text = "" Or ComboBox5.Text = "" Or ComboBox6.Text = "" Or ComboBox7.Text = "" Or ComboBox8.Text = "" Or ComboBox9.Text = "" Then
            MsgBox("Make Sure that all the fields are not left Blank", MsgBoxStyle.Information, "Fields Are Blank")
            Exit Sub
        End If

        save_data()


    End Sub
    ''' <summary>
    ''' Inserts one ordertimeline row whose 23 values go in by position. Their order must match both
    ''' the table's columns and the indexes load_data reads back: buyer code, order number, then for
    ''' each of seven stages the day count, start date and end date. Nothing checks whether a row
    ''' for this order already exists, and dates are sent as yyyy/MM/dd text.
    ''' </summary>
    Function save_data()
        Dim cmd As New MySqlCommand
        Dim sqqq As String
        sqqq = "insert into ordertimeline values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18,@p19,@p20,@p21,@p22,@p23)"
        ' The shared connection is used without being opened here. If ExecuteNonQuery throws, the
        ' saved message below is never shown.
        cmd = New MySqlCommand(sqqq, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@p1", ComboBox1.Text)
        cmd.Parameters.AddWithValue("@p2", ComboBox2.Text)
        cmd.Parameters.AddWithValue("@p3", ComboBox3.Text)
        ' Stage 1's pickers land in columns 3 and 4. The report reads column 3 for the map section
        ' title and column 4 for map status.
        cmd.Parameters.AddWithValue("@p4", Format(DateTimePicker1.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p5", Format(DateTimePicker2.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p6", ComboBox4.Text)
        cmd.Parameters.AddWithValue("@p7", Format(DateTimePicker3.Value, "yyyy/MM/dd"))
        ' Column 7, from DateTimePicker4, is the due date the report uses for the material order
        ' section.
        cmd.Parameters.AddWithValue("@p8", Format(DateTimePicker4.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p9", ComboBox5.Text)
        cmd.Parameters.AddWithValue("@p10", Format(DateTimePicker5.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p11", Format(DateTimePicker6.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p12", ComboBox6.Text)
        cmd.Parameters.AddWithValue("@p13", Format(DateTimePicker7.Value, "yyyy/MM/dd"))
        ' Column 13, from DateTimePicker8, is the issue-order due date in the report.
        cmd.Parameters.AddWithValue("@p14", Format(DateTimePicker8.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p15", ComboBox7.Text)
        cmd.Parameters.AddWithValue("@p16", Format(DateTimePicker9.Value, "yyyy/MM/dd"))
        ' Column 16, from DateTimePicker10, is the finishing due date in the report.
        cmd.Parameters.AddWithValue("@p17", Format(DateTimePicker10.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p18", ComboBox8.Text)
        cmd.Parameters.AddWithValue("@p19", Format(DateTimePicker11.Value, "yyyy/MM/dd"))
        ' Column 19, from DateTimePicker12, is the packing due date. Stage 7's columns 20 to 22
        ' are not read by the report.
        cmd.Parameters.AddWithValue("@p20", Format(DateTimePicker12.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p21", ComboBox9.Text)
        cmd.Parameters.AddWithValue("@p22", Format(DateTimePicker13.Value, "yyyy/MM/dd"))
        cmd.Parameters.AddWithValue("@p23", Format(DateTimePicker14.Value, "yyyy/MM/dd"))
        cmd.ExecuteNonQuery()

        MsgBox("Data Saved", MsgBoxStyle.Information, "Saved")

    End Function

    ''' <summary>
    ''' Enter in a day box sets that stage's end picker to its start picker plus that many days;
    ''' other keys do nothing. For example, '10' moves DateTimePicker2 to ten days after
    ''' DateTimePicker1, keeping the same time of day. Setting an end picker triggers no further
    ''' recalculation, because only the start pickers have ValueChanged handlers.
    ''' </summary>
    Private Sub ComboBox3_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox3.KeyDown
        Dim j As Integer

        If e.KeyCode = Keys.Enter Then
            ' A number beyond the Integer range passes this test but makes CInt throw below.
            If Not IsNumeric(ComboBox3.Text) Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If

            ' CInt rounds fractions to the nearest even number, so "2.5" becomes 2. A negative
            ' number moves the finish date before the start.
            j = CInt(ComboBox3.Text)

            DateTimePicker2.Value = DateAdd(DateInterval.Day, j, DateTimePicker1.Value)

        End If


    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stage 2 pair, with the same rules as the ComboBox3 handler: ComboBox4 days run from
    ''' DateTimePicker3 to DateTimePicker4.
    ''' </summary>
    Private Sub ComboBox4_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox4.KeyDown
        Dim j As Integer

        If e.KeyCode = Keys.Enter Then
            If Not IsNumeric(ComboBox4.Text) Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If

            j = CInt(ComboBox4.Text)

            DateTimePicker4.Value = DateAdd(DateInterval.Day, j, DateTimePicker3.Value)

        End If
    End Sub

    Private Sub ComboBox4_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stage 3 pair: ComboBox5 days run from DateTimePicker5 to DateTimePicker6.
    ''' </summary>
    Private Sub ComboBox5_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox5.KeyDown
        Dim j As Integer

        If e.KeyCode = Keys.Enter Then
            If Not IsNumeric(ComboBox5.Text) Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If

            j = CInt(ComboBox5.Text)

            DateTimePicker6.Value = DateAdd(DateInterval.Day, j, DateTimePicker5.Value)

        End If
    End Sub

    Private Sub ComboBox5_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox5.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stage 4 pair: ComboBox6 days run from DateTimePicker7 to DateTimePicker8.
    ''' </summary>
    Private Sub ComboBox6_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox6.KeyDown
        Dim j As Integer

        If e.KeyCode = Keys.Enter Then
            If Not IsNumeric(ComboBox6.Text) Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If

            j = CInt(ComboBox6.Text)

            DateTimePicker8.Value = DateAdd(DateInterval.Day, j, DateTimePicker7.Value)

        End If
    End Sub

    Private Sub ComboBox6_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox6.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stage 5 pair: ComboBox7 days run from DateTimePicker9 to DateTimePicker10.
    ''' </summary>
    Private Sub ComboBox7_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox7.KeyDown
        Dim j As Integer

        If e.KeyCode = Keys.Enter Then
            If Not IsNumeric(ComboBox7.Text) Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If

            j = CInt(ComboBox7.Text)

            DateTimePicker10.Value = DateAdd(DateInterval.Day, j, DateTimePicker9.Value)

        End If
    End Sub

    Private Sub ComboBox7_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox7.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stage 6 pair: ComboBox8 days run from DateTimePicker11 to DateTimePicker12.
    ''' </summary>
    Private Sub ComboBox8_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox8.KeyDown
        Dim j As Integer

        If e.KeyCode = Keys.Enter Then
            If Not IsNumeric(ComboBox8.Text) Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If

            j = CInt(ComboBox8.Text)

            DateTimePicker12.Value = DateAdd(DateInterval.Day, j, DateTimePicker11.Value)

        End If
    End Sub

    Private Sub ComboBox8_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox8.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Stage 7 pair: ComboBox9 days run from DateTimePicker13 to DateTimePicker14.
    ''' </summary>
    Private Sub ComboBox9_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles ComboBox9.KeyDown
        Dim j As Integer

        If e.KeyCode = Keys.Enter Then
            If Not IsNumeric(ComboBox9.Text) Then
                MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
                Exit Sub
            End If

            j = CInt(ComboBox9.Text)

            DateTimePicker14.Value = DateAdd(DateInterval.Day, j, DateTimePicker13.Value)

        End If
    End Sub

    Private Sub ComboBox9_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox9.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with each distinct buyercode and ComboBox2 with each distinct osno from
    ''' ordersheet, sorted, and adds the same values to each box's autocomplete list. Items are
    ''' cleared first but the autocomplete sources are not. The form calls this only once, from
    ''' Load.
    ''' </summary>
    Function load_buyer()
        Dim sqqq As String
        Dim cmd As New MySqlCommand
        Dim rdr As MySqlDataReader

        ComboBox1.Items.Clear()
        sqqq = "select distinct(buyercode) from ordersheet order by buyercode"
        cmd = New MySqlCommand(sqqq, TORVAVIK.components.con)
        rdr = cmd.ExecuteReader

        Do While rdr.Read
            ComboBox1.Items.Add(rdr.GetString(0))
            ComboBox1.AutoCompleteCustomSource.Add(rdr.GetString(0))
        Loop
        ' The reader must be closed before the second command, because a MySQL connection serves
        ' only one open reader at a time.
        rdr.Close()

        ComboBox2.Items.Clear()
        sqqq = "select distinct(osno) from ordersheet order by osno"
        cmd = New MySqlCommand(sqqq, TORVAVIK.components.con)
        rdr = cmd.ExecuteReader

        Do While rdr.Read
            ComboBox2.Items.Add(rdr.GetString(0))
            ComboBox2.AutoCompleteCustomSource.Add(rdr.GetString(0))
        Loop
        rdr.Close()
    End Function

    ''' <summary>
    ''' Changing the start date also recomputes the finish date. If the days box is empty or not a
    ''' number, the message box appears instead, including when the user picks a start date before
    ''' typing days.
    ''' </summary>
    Private Sub DateTimePicker1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker1.ValueChanged
        Dim j As Integer

        If Not IsNumeric(ComboBox3.Text) Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Exit Sub
        End If

        j = CInt(ComboBox3.Text)

        DateTimePicker2.Value = DateAdd(DateInterval.Day, j, DateTimePicker1.Value)

    End Sub

    ''' <summary>
    ''' Stage 2 counterpart of the DateTimePicker1 handler, using ComboBox4's days to set
    ''' DateTimePicker4. load_data assigns DateTimePicker3 before DateTimePicker4, so the stored end
    ''' date overwrites the one computed here.
    ''' </summary>
    Private Sub DateTimePicker3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker3.ValueChanged
        Dim j As Integer

        If Not IsNumeric(ComboBox4.Text) Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Exit Sub
        End If

        j = CInt(ComboBox4.Text)

        DateTimePicker4.Value = DateAdd(DateInterval.Day, j, DateTimePicker3.Value)
    End Sub

    ''' <summary>
    ''' Stage 3 counterpart: ComboBox5's days set DateTimePicker6 from DateTimePicker5.
    ''' </summary>
    Private Sub DateTimePicker5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker5.ValueChanged
        Dim j As Integer

        If Not IsNumeric(ComboBox5.Text) Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Exit Sub
        End If

        j = CInt(ComboBox5.Text)

        DateTimePicker6.Value = DateAdd(DateInterval.Day, j, DateTimePicker5.Value)
    End Sub

    ''' <summary>
    ''' Stage 4 counterpart: ComboBox6's days set DateTimePicker8 from DateTimePicker7.
    ''' </summary>
    Private Sub DateTimePicker7_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker7.ValueChanged
        Dim j As Integer

        If Not IsNumeric(ComboBox6.Text) Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Exit Sub
        End If

        j = CInt(ComboBox6.Text)

        DateTimePicker8.Value = DateAdd(DateInterval.Day, j, DateTimePicker7.Value)
    End Sub

    ''' <summary>
    ''' Stage 5 counterpart: ComboBox7's days set DateTimePicker10 from DateTimePicker9.
    ''' </summary>
    Private Sub DateTimePicker9_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker9.ValueChanged
        Dim j As Integer

        If Not IsNumeric(ComboBox7.Text) Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Exit Sub
        End If

        j = CInt(ComboBox7.Text)

        DateTimePicker10.Value = DateAdd(DateInterval.Day, j, DateTimePicker9.Value)
    End Sub

    ''' <summary>
    ''' Stage 6 counterpart: ComboBox8's days set DateTimePicker12 from DateTimePicker11.
    ''' </summary>
    Private Sub DateTimePicker11_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker11.ValueChanged
        Dim j As Integer

        If Not IsNumeric(ComboBox8.Text) Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Exit Sub
        End If

        j = CInt(ComboBox8.Text)

        DateTimePicker12.Value = DateAdd(DateInterval.Day, j, DateTimePicker11.Value)
    End Sub

    ''' <summary>
    ''' Stage 7 counterpart: ComboBox9's days set DateTimePicker14 from DateTimePicker13.
    ''' </summary>
    Private Sub DateTimePicker13_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTimePicker13.ValueChanged
        Dim j As Integer

        If Not IsNumeric(ComboBox9.Text) Then
            MsgBox("Please Enter No. Of Days", MsgBoxStyle.Information, "Days Required")
            Exit Sub
        End If

        j = CInt(ComboBox9.Text)

        DateTimePicker14.Value = DateAdd(DateInterval.Day, j, DateTimePicker13.Value)
    End Sub
    ''' <summary>
    ''' Releases one COM wrapper held for Excel. Setting obj to Nothing clears only this ByVal copy,
    ''' not the caller's variable. GC.Collect in Finally runs whether or not the release throws.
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
    ''' The report needs only an order number; the buyer and day boxes are not consulted.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        If ComboBox2.Text = "" Then
            MsgBox("Please Select Order No")
            Exit Sub
        End If

        osno_print()
    End Sub
    ''' <summary>
    ''' Opens the OrderTimeLimit.xls template under the program folder and fills sheet1 for the
    ''' order in ComboBox2, then shows Excel and saves a timestamped copy. Five sections follow each
    ''' other down the sheet: map, material order and purchase, issue order, finishing, and packing.
    ''' Each section has a title carrying a date from the order's ordertimeline row. Each data row
    ''' has quantities in columns 6 and 8, a status in column 9 and '--' in column 10.
    ''' </summary>
    Function osno_print()
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\OrderTimeLimit.xls")

        ' The sheet is looked up by the name 'sheet1', so the template must contain a sheet with
        ' that name.
        Dim xlWorkSheet1 As Excel.Worksheet = CType(xlWorkBook.Worksheets("sheet1"), Excel.Worksheet)
        ' Any exception inside this block hands the Excel objects to quitExcel and is rethrown, so
        ' the caller sees it.
        Try

        xlWorkSheet1.Cells(1, 1) = TORVAVIK.components.CompanyNam
        xlWorkSheet1.Cells(2, 1) = TORVAVIK.components.CompanyAddress1

        xlWorkSheet1.Cells(4, 1) = "Buyer Order Complite Time Limit Report "
        xlWorkSheet1.Cells(5, 1) = "Map Order and Receive Report "

        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim rdr As MySqlDataReader
        Dim rdr1 As MySqlDataReader
        Dim sqlstr As String

        Dim i As Integer

        Dim lst As List(Of String)
        Dim lst1 As List(Of String)
        Dim lst2 As List(Of String)
        Dim lst3 As List(Of String)
        Dim lst4 As List(Of String)
        ' lst5 holds the order's tno values as Integer. Each string from sheetdetails is converted
        ' on Add, so a non-numeric tno throws and ends the report through the outer Catch.
        Dim lst5 As List(Of Integer)
        Dim row As Integer
        Dim row1 As Integer
        Dim flg As Boolean

        Dim sno, recsno As String
        Dim ordredat As String

        ' Map data starts at row 8; the code writes nothing to rows 6 and 7.
        row = 8
        lst5 = New List(Of Integer)
        flg = False

        row1 = 4

        ' Only the first ordertimeline row for the order is used (Exit Do). If none exists, row 5
        ' keeps its plain title.
        sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo "
        cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
        rdr = cmd.ExecuteReader
        Do While rdr.Read
            flg = True
            Exit Do
        Loop

        If flg = True Then
            ' Column 3 is stage 1's start date, saved from DateTimePicker1.
            ordredat = Format(rdr.GetValue(3), "dd/MM/yyyy")
            xlWorkSheet1.Cells(5, 1) = "Map Order and Receive Report  " & ordredat
        End If
        rdr.Close()

        flg = False

        ordredat = ""
        ' Every section below iterates these tno values, so a tno without a sheetdetails row never
        ' appears in the report.
        sqlstr = "select distinct(tno) from  sheetdetails where osno=@osno"
        cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
        rdr = cmd.ExecuteReader
        Do While rdr.Read
            lst5.Add(rdr.GetString(0))
        Loop
        rdr.Close()

        ' Map section: one sheet row per tno that has maporder rows. A tno without them is skipped
        ' and row does not advance.
        For i = 0 To lst5.Count - 1
            flg = False

            Dim j, k As Integer
            j = 0
            k = 0
            sno = ""
            sqlstr = "select * from  maporder where osno=@osno and tno=@tno"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
            cmd.Parameters.AddWithValue("@tno", CStr(lst5(i)))
            rdr = cmd.ExecuteReader
            ' j totals column 9 over all maporder rows for the tno, with each string converted to
            ' a number as it is added. For example, rows holding '40' and '60' give 100.
            Do While rdr.Read
                flg = True
                j = j + rdr.GetString(9)
            Loop
            If flg = True Then

                xlWorkSheet1.Cells(row, 1) = rdr.GetString(0)
                xlWorkSheet1.Cells(row, 2) = rdr.GetString(2)
                xlWorkSheet1.Cells(row, 3) = rdr.GetString(6)
                xlWorkSheet1.Cells(row, 4) = rdr.GetString(8)
                xlWorkSheet1.Cells(row, 5) = rdr.GetString(7)
                xlWorkSheet1.Cells(row, 6) = j
                rdr.Close()

                flg = False

                ' Receipt side: k totals column 9 of the map rows for the same order and tno. sno
                ' takes column 0, which is written to column 7 and compared with the due date
                ' below.
                sqlstr = "select * from  map where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
                cmd.Parameters.AddWithValue("@tno", CStr(lst5(i)))
                rdr = cmd.ExecuteReader
                Do While rdr.Read
                    flg = True
                    k = k + rdr.GetString(9)
                Loop
                If flg = True Then
                    xlWorkSheet1.Cells(row, 7) = rdr.GetString(0)
                    xlWorkSheet1.Cells(row, 8) = k
                    sno = rdr.GetString(0)
                End If
                rdr.Close()

                flg = False

                sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo "
                cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
                rdr = cmd.ExecuteReader
                Do While rdr.Read
                    flg = True
                    Exit Do
                Loop

                ' Status needs both a timeline row and a map receipt. CheckGreaterMonth returning
                ' False marks OVER TIME; any other result marks IN TIME. sno is reset for each
                ' tno, so a tno without map rows reads Not Rec.
                If flg = True And sno <> "" Then
                    ' Map lines are judged against column 4, the map finish date.
                    ordredat = Format(rdr.GetValue(4), "dd/MM/yyyy")
                    If TORVAVIK.components.CheckGreaterMonth(sno, ordredat) = False Then
                        xlWorkSheet1.Cells(row, 9) = "OVER TIME"
                    Else
                        xlWorkSheet1.Cells(row, 9) = "IN TIME"
                    End If
                Else
                    xlWorkSheet1.Cells(row, 9) = "Not Rec."
                End If


                rdr.Close()

                xlWorkSheet1.Cells(row, 10) = "--"

                row = row + 1
            Else
                rdr.Close()
            End If

        Next

        ' Sections are separated by a blank row, a dashed rule and another blank row. For example,
        ' if the map section filled rows 8 to 10, the rule lands on row 12, the next title on 14,
        ' its headers on 16 and its data from 17.
        row = row + 1

        xlWorkSheet1.Cells(row, 1) = "------------------------------------------------------------------------------------------------------------------------------------------------------------------"
        row = row + 2
        flg = False

        xlWorkSheet1.Cells(row, 1) = "Material Order And Purchase Report"
        ' A failure while reading the title date is ignored and the title stays without a date.
        ' The issue, finishing and packing titles behave the same way.
        Try

            sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo "
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                flg = True
                Exit Do
            Loop

            If flg = True Then
                ' Column 7 is stage 2's end date, saved from DateTimePicker4.
                ordredat = Format(rdr.GetValue(7), "dd/MM/yyyy")

                xlWorkSheet1.Cells(row, 1) = "Material Order And Purchase Report  " & ordredat
            End If
            rdr.Close()


        Catch ex As Exception

        End Try
        row1 = row
        row = row + 2
        xlWorkSheet1.Cells(row, 1) = "Ord.Date"
        xlWorkSheet1.Cells(row, 2) = "Party Name"
        xlWorkSheet1.Cells(row, 3) = "Item"
        xlWorkSheet1.Cells(row, 4) = "Sub Item"
        xlWorkSheet1.Cells(row, 5) = "Lot No"
        xlWorkSheet1.Cells(row, 6) = "Ord.Qnty"
        xlWorkSheet1.Cells(row, 7) = "Rec.Date"
        xlWorkSheet1.Cells(row, 8) = "Rec.Qnty"
        xlWorkSheet1.Cells(row, 9) = "Status"
        xlWorkSheet1.Cells(row, 10) = "Remark"
        row = row + 1
        ' The material section first expands the order into every distinct (material, submaterial,
        ' lotno) combination. Each level is a separate DISTINCT query, and the results are held in
        ' parallel lists indexed alike.
        lst = New List(Of String)
        lst1 = New List(Of String)
        lst2 = New List(Of String)
        lst3 = New List(Of String)
        lst4 = New List(Of String)
        sqlstr = "select distinct(material) from  placematorder where osno=@osno"
        cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
        cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
        rdr = cmd.ExecuteReader
        Do While rdr.Read
            lst.Add(rdr.GetString(0))
        Loop
        rdr.Close()

        ' lst3 and lst4 become parallel lists of material and submaterial. For example, a material
        ' A with submaterials x and y adds (A, x) and (A, y).
        For i = 0 To lst.Count - 1
            sqlstr = "select distinct(submaterial) from  placematorder where osno=@osno and material=@material"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
            cmd.Parameters.AddWithValue("@material", lst(i))
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                lst3.Add(lst(i))
                lst4.Add(rdr.GetString(0))
            Loop
            rdr.Close()
        Next

        ' lst is emptied and reused as the material column of the final triples, kept in step with
        ' lst1 (submaterial) and lst2 (lotno). For example, if (A, x) has lots 1 and 2, the
        ' triples are (A, x, 1) and (A, x, 2).
        lst.Clear()

        For i = 0 To lst3.Count - 1
            sqlstr = "select distinct(lotno) from  placematorder where osno=@osno and material=@material and submaterial=@submaterial"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
            cmd.Parameters.AddWithValue("@material", lst3(i))
            cmd.Parameters.AddWithValue("@submaterial", lst4(i))
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                lst.Add(lst3(i))
                lst1.Add(lst4(i))
                lst2.Add(rdr.GetString(0))
            Loop
            rdr.Close()
        Next

        lst3.Clear()
        lst4.Clear()

        ' One sheet row per triple that has placematorder rows; j totals their column 7 as the
        ' ordered quantity.
        For i = 0 To lst.Count - 1
            flg = False
            Dim j, k As Integer
            j = 0
            k = 0
            sqlstr = "select * from  placematorder where osno=@osno and material=@material and submaterial=@submaterial and lotno=@lotno"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
            cmd.Parameters.AddWithValue("@material", lst(i))
            cmd.Parameters.AddWithValue("@submaterial", lst1(i))
            cmd.Parameters.AddWithValue("@lotno", lst2(i))
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                flg = True
                j = j + rdr.GetString(7)
            Loop
            If flg = True Then

                xlWorkSheet1.Cells(row, 1) = rdr.GetString(0)
                xlWorkSheet1.Cells(row, 2) = rdr.GetString(2)
                xlWorkSheet1.Cells(row, 3) = rdr.GetString(4)
                xlWorkSheet1.Cells(row, 4) = " " & rdr.GetString(5)
                xlWorkSheet1.Cells(row, 5) = rdr.GetString(6)
                xlWorkSheet1.Cells(row, 6) = j
                rdr.Close()

                flg = False

                ' Purchases are matched by invoice equal to the order number, plus the same
                ' material, submaterial and lotno. k totals column 6, and sno keeps column 0 of
                ' the last row read.
                sqlstr = "select * from  purchasematerial where invoice=@invoice and material=@material and submaterial=@submaterial and lotno=@lotno"
                cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@invoice", ComboBox2.Text)
                cmd.Parameters.AddWithValue("@material", lst(i))
                cmd.Parameters.AddWithValue("@submaterial", lst1(i))
                cmd.Parameters.AddWithValue("@lotno", lst2(i))
                rdr = cmd.ExecuteReader
                Do While rdr.Read
                    flg = True
                    k = k + rdr.GetString(6)
                    sno = rdr.GetString(0)
                Loop
                ' Without purchases the row shows '--', quantity 0 and Not Rec., and the timeline
                ' is not consulted.
                If flg = True Then
                    flg = False
                    xlWorkSheet1.Cells(row, 7) = rdr.GetString(0)
                    xlWorkSheet1.Cells(row, 8) = k
                    rdr.Close()


                    sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo "
                    cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
                    rdr = cmd.ExecuteReader
                    Do While rdr.Read
                        flg = True
                        Exit Do
                    Loop

                    If flg = True And sno <> "" Then
                        ' The due date is column 7, the same value shown in this section's title.
                        ordredat = Format(rdr.GetValue(7), "dd/MM/yyyy")
                        If TORVAVIK.components.CheckGreaterMonth(sno, ordredat) = False Then
                            xlWorkSheet1.Cells(row, 9) = "OVER TIME"
                        Else
                            xlWorkSheet1.Cells(row, 9) = "IN TIME"
                        End If
                    Else
                        xlWorkSheet1.Cells(row, 9) = "Not Rec."
                    End If
                    rdr.Close()

                    xlWorkSheet1.Cells(row, 10) = "--"
                Else
                    xlWorkSheet1.Cells(row, 7) = "--"
                    xlWorkSheet1.Cells(row, 8) = "0"
                    xlWorkSheet1.Cells(row, 9) = "Not Rec."
                    rdr.Close()
                End If

                row = row + 1
            Else
                rdr.Close()
            End If

        Next

        row = row + 1

        xlWorkSheet1.Cells(row, 1) = "------------------------------------------------------------------------------------------------------------------------------------------------------------------"
        row = row + 2

        xlWorkSheet1.Cells(row, 1) = "Issue Order and Receive Report"
        Try
            flg = False

            sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                flg = True
                Exit Do
            Loop

            If flg = True Then
                ' Column 13 is stage 4's end date, saved from DateTimePicker8.
                ordredat = Format(rdr.GetValue(13), "dd/MM/yyyy")

                xlWorkSheet1.Cells(row, 1) = "Issue Order and Receive Report  " & ordredat
            End If
            rdr.Close()

        Catch ex As Exception

        End Try
        row1 = row
        row = row + 2

        xlWorkSheet1.Cells(row, 1) = "Ord.Date"
        xlWorkSheet1.Cells(row, 2) = "Contr.Name"
        xlWorkSheet1.Cells(row, 3) = "Design"
        xlWorkSheet1.Cells(row, 4) = "Color"
        xlWorkSheet1.Cells(row, 5) = "Size"
        xlWorkSheet1.Cells(row, 6) = "Ord.Qnty"
        xlWorkSheet1.Cells(row, 7) = "Rec.Date"
        xlWorkSheet1.Cells(row, 8) = "Rec.Qnty"
        xlWorkSheet1.Cells(row, 9) = "Status"
        xlWorkSheet1.Cells(row, 10) = "Remark"
        row = row + 1
        ' Issue section: unlike the map and material sections, every tno gets a row, with '--'
        ' placeholders written first in columns 1 and 2.
        For i = 0 To lst5.Count - 1
            flg = False
            Dim j, k As Integer
            j = 0
            k = 0
            recsno = ""
            ordredat = ""

            xlWorkSheet1.Cells(row, 1) = "--"
            xlWorkSheet1.Cells(row, 2) = "--"

            ' The ordered quantity comes from sheetdetails on the second connection con1, which is
            ' opened and closed around this one query. The Catch also closes it, so an error here
            ' is absorbed and the row goes on to the issueorder query.
            Try
                TORVAVIK.components.con1.Open()
                sqlstr = "select * from  sheetdetails where osno=@osno and tno=@tno"
                cmd1 = New MySqlCommand(sqlstr, TORVAVIK.components.con1)
                cmd1.Parameters.AddWithValue("@osno", ComboBox2.Text)
                cmd1.Parameters.AddWithValue("@tno", CStr(lst5(i)))
                rdr1 = cmd1.ExecuteReader
                Do While rdr1.Read
                    ' j totals column 5 over all sheetdetails rows for the tno.
                    j = j + rdr1.GetString(5)
                Loop
                xlWorkSheet1.Cells(row, 3) = " " & rdr1.GetString(2)
                xlWorkSheet1.Cells(row, 4) = rdr1.GetString(4)
                xlWorkSheet1.Cells(row, 5) = rdr1.GetString(1)
                xlWorkSheet1.Cells(row, 6) = j
                rdr1.Close()
                TORVAVIK.components.con1.Close()
            Catch ex As Exception
                TORVAVIK.components.con1.Close()
            End Try
            flg = False
            sqlstr = "select * from  issueorder where osno=@osno and tno=@tno"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
            cmd.Parameters.AddWithValue("@tno", CStr(lst5(i)))
            rdr = cmd.ExecuteReader
            ' k totals column 3 of the issueorder rows. Column 9 becomes recsno, the receive value
            ' written to column 7 and compared with the due date below.
            Do While rdr.Read
                flg = True
                k = k + rdr.GetString(3)
            Loop
            If flg = True Then
                xlWorkSheet1.Cells(row, 1) = rdr.GetString(2)
                xlWorkSheet1.Cells(row, 2) = rdr.GetString(0)
                recsno = rdr.GetString(9)
                rdr.Close()

                flg = False

                xlWorkSheet1.Cells(row, 7) = recsno
                xlWorkSheet1.Cells(row, 8) = k
                sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo"
                cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
                rdr = cmd.ExecuteReader
                Do While rdr.Read
                    flg = True
                    Exit Do
                Loop

                ' The due date is column 13. An empty receive value gives Not Rec. even when issue
                ' rows exist.
                If flg = True And recsno <> "" Then
                    ordredat = Format(rdr.GetValue(13), "dd/MM/yyyy")
                    If TORVAVIK.components.CheckGreaterMonth(recsno, ordredat) = False Then
                        xlWorkSheet1.Cells(row, 9) = "OVER TIME"
                    Else
                        xlWorkSheet1.Cells(row, 9) = "IN TIME"
                    End If
                Else
                    xlWorkSheet1.Cells(row, 9) = "Not Rec."
                End If

                xlWorkSheet1.Cells(row, 10) = "--"
                rdr.Close()
            Else
                xlWorkSheet1.Cells(row, 1) = "--"
                xlWorkSheet1.Cells(row, 2) = "--"

                xlWorkSheet1.Cells(row, 7) = "--"
                xlWorkSheet1.Cells(row, 8) = "0"
                ' 'Not Issue.' marks a tno with no issueorder rows, with quantity 0.
                xlWorkSheet1.Cells(row, 9) = "Not Issue."
                xlWorkSheet1.Cells(row, 10) = "--"
                rdr.Close()
            End If
            row = row + 1
        Next

        row = row + 1

        xlWorkSheet1.Cells(row, 1) = "------------------------------------------------------------------------------------------------------------------------------------------------------------------"
        row = row + 2

        xlWorkSheet1.Cells(row, 1) = "Finishing Issue and Receive Report"
        Try
            flg = False

            sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                flg = True
                Exit Do
            Loop

            If flg = True Then
                ' Column 16 is stage 5's end date, saved from DateTimePicker10.
                ordredat = Format(rdr.GetValue(16), "dd/MM/yyyy")

                xlWorkSheet1.Cells(row, 1) = "Finishing Issue and Receive Report  " & ordredat
            End If
            rdr.Close()

        Catch ex As Exception

        End Try
        row1 = row
        row = row + 2

        xlWorkSheet1.Cells(row, 1) = "Date"
        xlWorkSheet1.Cells(row, 2) = "Fin.Name"
        xlWorkSheet1.Cells(row, 3) = "Design"
        xlWorkSheet1.Cells(row, 4) = "Color"
        xlWorkSheet1.Cells(row, 5) = "Size"
        xlWorkSheet1.Cells(row, 6) = "Issu.Qnty"
        xlWorkSheet1.Cells(row, 7) = "Rec.Date"
        xlWorkSheet1.Cells(row, 8) = "Rec.Qnty"
        xlWorkSheet1.Cells(row, 9) = "Status"
        xlWorkSheet1.Cells(row, 10) = "Remark"
        row = row + 1

        ' Finishing section: rows appear only for tno values that have rawstock rows.
        For i = 0 To lst5.Count - 1
            flg = False
            Dim j, k As Integer
            j = 0
            k = 0
            recsno = ""
            ordredat = ""

            sqlstr = "select * from  rawstock where osno=@osno and tno=@tno"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
            cmd.Parameters.AddWithValue("@tno", CStr(lst5(i)))
            rdr = cmd.ExecuteReader
            ' Quantities here are row counts, not sums: three rawstock rows give 3 in column 6. k
            ' below counts finishedstock rows the same way.
            Do While rdr.Read
                j = j + 1
                flg = True
            Loop
            If flg = True Then
                xlWorkSheet1.Cells(row, 1) = rdr.GetString(11)
                xlWorkSheet1.Cells(row, 2) = "--"
                xlWorkSheet1.Cells(row, 3) = rdr.GetString(3)
                xlWorkSheet1.Cells(row, 4) = rdr.GetString(5)
                xlWorkSheet1.Cells(row, 5) = rdr.GetString(4)
                xlWorkSheet1.Cells(row, 6) = j
                rdr.Close()

                flg = False
                sqlstr = "select * from  finishedstock where osno=@osno and tno=@tno"
                cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@osno", ComboBox2.Text)
                cmd.Parameters.AddWithValue("@tno", CStr(lst5(i)))
                rdr = cmd.ExecuteReader
                Do While rdr.Read
                    k = k + 1
                    flg = True
                Loop
                If flg = True Then
                    ' recsno takes column 11 of finishedstock. With no finishedstock rows it stays
                    ' empty, the status becomes Not Receive and the timeline is not read.
                    recsno = rdr.GetString(11)
                    xlWorkSheet1.Cells(row, 7) = recsno
                    xlWorkSheet1.Cells(row, 8) = k
                    rdr.Close()
                Else
                    xlWorkSheet1.Cells(row, 7) = "--"
                    xlWorkSheet1.Cells(row, 8) = "0"
                    rdr.Close()
                End If

                flg = False

                If recsno <> "" Then
                    sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo"
                    cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                    cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
                    rdr = cmd.ExecuteReader
                    Do While rdr.Read
                        flg = True
                        Exit Do
                    Loop

                    If flg = True Then
                        ordredat = Format(rdr.GetValue(16), "dd/MM/yyyy")
                        If TORVAVIK.components.CheckGreaterMonth(recsno, ordredat) = False Then
                            xlWorkSheet1.Cells(row, 9) = "OVER TIME"
                        Else
                            xlWorkSheet1.Cells(row, 9) = "IN TIME"
                        End If
                    Else
                        xlWorkSheet1.Cells(row, 9) = "Not Receive"
                    End If
                    rdr.Close()

                Else
                    xlWorkSheet1.Cells(row, 9) = "Not Receive"
                End If

                xlWorkSheet1.Cells(row, 10) = "--"
                row = row + 1
            Else
                rdr.Close()
            End If


        Next
        row = row + 1

        xlWorkSheet1.Cells(row, 1) = "------------------------------------------------------------------------------------------------------------------------------------------------------------------"
        row = row + 2

        xlWorkSheet1.Cells(row, 1) = "Packing Report"
        Try
            flg = False

            sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                flg = True
                Exit Do
            Loop

            If flg = True Then
                ' Column 19 is stage 6's end date, saved from DateTimePicker12.
                ordredat = Format(rdr.GetValue(19), "dd/MM/yyyy")

                xlWorkSheet1.Cells(row, 1) = "Packing Report  " & ordredat
            End If
            rdr.Close()

        Catch ex As Exception

        End Try
        flg = False
        row = row + 2

        xlWorkSheet1.Cells(row, 1) = "Order No"
        xlWorkSheet1.Cells(row, 2) = "Invoice No"
        xlWorkSheet1.Cells(row, 3) = "Design"
        xlWorkSheet1.Cells(row, 4) = "Color"
        xlWorkSheet1.Cells(row, 5) = "Size"
        xlWorkSheet1.Cells(row, 6) = "Ord.Qnty"
        xlWorkSheet1.Cells(row, 7) = "Pac.Date"
        xlWorkSheet1.Cells(row, 8) = "Pac.Qnty"
        xlWorkSheet1.Cells(row, 9) = "Status"
        xlWorkSheet1.Cells(row, 10) = "Remark"
        row = row + 1
        ' Packing section: every tno gets a row. The ordered quantity is read from sheetdetails
        ' through con1 exactly as in the issue section.
        For i = 0 To lst5.Count - 1
            flg = False
            Dim j, k As Integer
            j = 0
            k = 0
            recsno = ""
            ordredat = ""

            Try
                TORVAVIK.components.con1.Open()
                sqlstr = "select * from  sheetdetails where osno=@osno and tno=@tno"
                cmd1 = New MySqlCommand(sqlstr, TORVAVIK.components.con1)
                cmd1.Parameters.AddWithValue("@osno", ComboBox2.Text)
                cmd1.Parameters.AddWithValue("@tno", CStr(lst5(i)))
                rdr1 = cmd1.ExecuteReader
                Do While rdr1.Read
                    j = j + rdr1.GetString(5)
                Loop
                xlWorkSheet1.Cells(row, 3) = " " & rdr1.GetString(2)
                xlWorkSheet1.Cells(row, 4) = rdr1.GetString(4)
                xlWorkSheet1.Cells(row, 5) = rdr1.GetString(1)
                xlWorkSheet1.Cells(row, 6) = j
                rdr1.Close()
                TORVAVIK.components.con1.Close()
            Catch ex As Exception
                TORVAVIK.components.con1.Close()
            End Try

            flg = False
            ' The packed quantity k totals column 7 of the packingdetail rows for the order and
            ' tno. Columns 13 and 14 of those rows fill the order and invoice cells.
            sqlstr = "select * from  packingdetail where OrderNo=@OrderNo and tno=@tno"
            cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
            cmd.Parameters.AddWithValue("@tno", CStr(lst5(i)))
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                k = k + rdr.GetString(7)
                flg = True
            Loop
            If flg = True Then
                xlWorkSheet1.Cells(row, 1) = rdr.GetString(13)
                xlWorkSheet1.Cells(row, 2) = rdr.GetString(14)
                rdr.Close()

                ' The packing date is the first distinct PackingDate for the whole order, not per
                ' tno, so every packed row shows the same date. The query runs on con, which is
                ' free because rdr was just closed.
                sqlstr = "select distinct(PackingDate) from  packinggeneral where OrderSheetNo=@OrderSheetNo "
                cmd1 = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                cmd1.Parameters.AddWithValue("@OrderSheetNo", ComboBox2.Text)
                rdr1 = cmd1.ExecuteReader
                Do While rdr1.Read
                    xlWorkSheet1.Cells(row, 7) = rdr1.GetString(0)
                    recsno = rdr1.GetString(0)
                    Exit Do
                Loop
                rdr1.Close()
                xlWorkSheet1.Cells(row, 8) = k
            Else
                xlWorkSheet1.Cells(row, 1) = "--"
                xlWorkSheet1.Cells(row, 2) = "--"

                xlWorkSheet1.Cells(row, 7) = "--"
                xlWorkSheet1.Cells(row, 8) = "0"

                rdr.Close()
            End If

            ' This status check has its own empty Catch, so a failure here leaves column 9 blank
            ' and the loop moves on.
            Try
                flg = False

                sqlstr = "select * from  ordertimeline where OrderNo=@OrderNo"
                cmd = New MySqlCommand(sqlstr, TORVAVIK.components.con)
                cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
                rdr = cmd.ExecuteReader
                Do While rdr.Read
                    flg = True
                    Exit Do
                Loop

                ' recsno is reset for each tno, so only a tno with packingdetail rows and a
                ' packing date can be IN TIME or OVER TIME; any other tno reads No packed.
                If flg = True And recsno <> "" Then
                    ordredat = Format(rdr.GetValue(19), "dd/MM/yyyy")
                    If TORVAVIK.components.CheckGreaterMonth(recsno, ordredat) = False Then
                        xlWorkSheet1.Cells(row, 9) = "OVER TIME"
                    Else
                        xlWorkSheet1.Cells(row, 9) = "IN TIME"
                    End If
                Else
                    xlWorkSheet1.Cells(row, 9) = "No packed"
                End If

                rdr.Close()
            Catch ex As Exception

            End Try
            xlWorkSheet1.Cells(row, 10) = "--"
            flg = False
            row = row + 1
        Next


        Catch ex As Exception
            quitExcel(xlApp, xlWorkBook, xlWorkSheet1)
            Throw
        End Try

        ' Once the report is built, Excel is shown before saving and is not quit here, so the user
        ' gets the open workbook.
        xlApp.Visible = True

        Try
            ' The file name ends with day, month, year, hour, minute and second, unpadded and
            ' joined by underscores. H is the 24-hour clock.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Ordbal_reportII" & Format(Date.Now, "d_M_yyyy_H_m_s"), Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Excel.XlSaveAsAccessMode.xlNoChange, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing)
            ' The COM wrappers are released only after a successful save. If SaveAs throws, the
            ' empty Catch skips these calls and no error is shown.
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet1)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Picking an order from the list reloads the form from that order's timeline row.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        load_data()
    End Sub
    ''' <summary>
    ''' Copies the first ordertimeline row for the order back into the form, reading columns in the
    ''' order save_data wrote them. Column 1 is skipped because ComboBox2 already holds the order
    ''' number.
    ''' </summary>
    Function load_data()
        Dim cmd As New MySqlCommand
        Dim rdr As MySqlDataReader
        Dim flg As Boolean
        Dim sqqq As String

        flg = False

        Try
            sqqq = "select * from  ordertimeline where OrderNo=@OrderNo"
            cmd = New MySqlCommand(sqqq, TORVAVIK.components.con)
            cmd.Parameters.AddWithValue("@OrderNo", ComboBox2.Text)
            rdr = cmd.ExecuteReader
            Do While rdr.Read
                flg = True
                ComboBox1.Text = rdr.GetString(0)
                ComboBox3.Text = rdr.GetString(2)
                ' Each date assignment can fire a start picker's ValueChanged handler, which
                ' recomputes the end picker from the day box. ComboBox3 is set before
                ' DateTimePicker1 so that handler finds a number. DateTimePicker2 is set after it
                ' so the stored end date replaces the computed one. Every stage follows the same
                ' order.
                DateTimePicker1.Value = CDate(rdr.GetString(3))
                DateTimePicker2.Value = CDate(rdr.GetString(4))
                ComboBox4.Text = rdr.GetString(5)
                DateTimePicker3.Value = CDate(rdr.GetString(6))
                DateTimePicker4.Value = CDate(rdr.GetString(7))
                ComboBox5.Text = rdr.GetString(8)
                DateTimePicker5.Value = CDate(rdr.GetString(9))
                DateTimePicker6.Value = CDate(rdr.GetString(10))
                ComboBox6.Text = rdr.GetString(11)
                DateTimePicker7.Value = CDate(rdr.GetString(12))
                DateTimePicker8.Value = CDate(rdr.GetString(13))
                ComboBox7.Text = rdr.GetString(14)
                DateTimePicker9.Value = CDate(rdr.GetString(15))
                DateTimePicker10.Value = CDate(rdr.GetString(16))
                ComboBox8.Text = rdr.GetString(17)
                DateTimePicker11.Value = CDate(rdr.GetString(18))
                DateTimePicker12.Value = CDate(rdr.GetString(19))
                ComboBox9.Text = rdr.GetString(20)
                DateTimePicker13.Value = CDate(rdr.GetString(21))
                DateTimePicker14.Value = CDate(rdr.GetString(22))
                Exit Do
            Loop
            rdr.Close()

            ' With no row for the order, every text box except ComboBox2 is cleared, but the date
            ' pickers keep whatever they showed.
            If flg <> True Then
                ComboBox1.Text = ""
                ComboBox3.Text = ""
                ComboBox4.Text = ""
                ComboBox5.Text = ""
                ComboBox6.Text = ""
                ComboBox7.Text = ""
                ComboBox8.Text = ""
                ComboBox9.Text = ""
            End If
        Catch ex As Exception
            ' A failure such as unparsable date text stops the copy part way, leaving the fields
            ' already filled in place. The reader is closed so con can serve the next command.
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
        End Try
    End Function

End Class
