' Keeps records in the MySQL tables dyngissu, dyngissu2, dyngissumaster and dyngissuprog, and
' fills this form's combo boxes and list views from lookups on those tables and on materials.
' save_data picks the target table from CheckBox1, CheckBox2 and the radio buttons. In the
' single-entry path it also lowers the stock figure in materials. The Load handler runs the lookup
' loaders in turn, and lod_gpno then proposes the next gpno. Pressing Enter in TextBox1 runs
' load_gpnodata, which fills ListView2; the bulk branch of save_data reads ListView2 back by
' column position. Every query uses the shared connection con, which must be open, and each reader
' is closed before the next command runs because a MySQL connection allows only one open reader at
' a time.
Imports MySql.Data.MySqlClient
Partial Public Class Form5
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private osno As String

    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents panelprint As System.Windows.Forms.Panel
    Friend WithEvents cmbid As System.Windows.Forms.ComboBox
    Friend WithEvents Panel6 As System.Windows.Forms.Panel

    ''' <summary>
    ''' Validation applies only when CheckBox1 is unchecked. The bulk branch, taken when CheckBox1
    ''' is checked, inserts whatever ListView2 holds without any check, shows no success message and
    ''' leaves stock unchanged. Any database error is caught at the bottom and shown as the full
    ''' exception text.
    ''' </summary>
    Function save_data() As Boolean
        Try
            If CheckBox1.Checked = False Then
                ' In VB a Nothing comparison also matches an empty string, and Count = Nothing
                ' compares against 0, so an empty ListView1 counts as a blank field. Or evaluates
                ' every operand.
                If ComboBox2.Text = Nothing Or TextBox1.Text = Nothing Or TextBox2.Text = Nothing Or ListView1.Items.Count = Nothing Then
                    MsgBox("Some fields are blank", MsgBoxStyle.Information, "Blank Fields")
                    ' Exit Try leaves the outer Try, so no insert, stock change or success message
                    ' follows.
                    Exit Try
                End If
            End If
            ' Dates are passed as the pickers' display text, so the picker format decides the
            ' string sent to the database.
            Dim chalandate As String
            chalandate = DateTimePicker1.Text
            Dim materialissuedate As String
            materialissuedate = DateTimePicker2.Text
            If CheckBox1.Checked = False Then
                If CheckBox2.Checked = True Then
                    ' The values are positional, so the table's column order must match p1 to p8.
                    ' In this master row p8 is TextBox5, not the issue date.
                    Dim insertquery As String = "insert into dyngissumaster values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)"
                    Dim c1 As MySqlCommand = New MySqlCommand(insertquery, con)
                    c1.Parameters.AddWithValue("@p1", TextBox2.Text)
                    c1.Parameters.AddWithValue("@p2", chalandate)
                    c1.Parameters.AddWithValue("@p3", TextBox1.Text)
                    c1.Parameters.AddWithValue("@p4", ComboBox4.Text)
                    c1.Parameters.AddWithValue("@p5", ComboBox2.Text)
                    c1.Parameters.AddWithValue("@p6", TextBox4.Text)
                    c1.Parameters.AddWithValue("@p7", ComboBox1.Text)
                    c1.Parameters.AddWithValue("@p8", TextBox5.Text)
                    c1.ExecuteNonQuery()
                Else
                    ' When neither radio button is checked, no row is inserted here, yet the stock
                    ' adjustment and the success message below still run.
                    If RadioButton2.Checked = True Then
                        Dim insertquery As String = "insert into dyngissu values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)"
                        Dim c1 As MySqlCommand = New MySqlCommand(insertquery, con)
                        c1.Parameters.AddWithValue("@p1", TextBox2.Text)
                        c1.Parameters.AddWithValue("@p2", chalandate)
                        c1.Parameters.AddWithValue("@p3", TextBox1.Text)
                        c1.Parameters.AddWithValue("@p4", ComboBox4.Text)
                        c1.Parameters.AddWithValue("@p5", ComboBox2.Text)
                        c1.Parameters.AddWithValue("@p6", TextBox4.Text)
                        c1.Parameters.AddWithValue("@p7", ComboBox1.Text)
                        c1.Parameters.AddWithValue("@p8", materialissuedate)
                        c1.ExecuteNonQuery()
                    ElseIf RadioButton1.Checked = True Then
                        ' Same layout as the dyngissu insert except p7, which takes TextBox5
                        ' instead of ComboBox1.
                        Dim insertquery As String = "insert into dyngissu2 values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)"
                        Dim c1 As MySqlCommand = New MySqlCommand(insertquery, con)
                        c1.Parameters.AddWithValue("@p1", TextBox2.Text)
                        c1.Parameters.AddWithValue("@p2", chalandate)
                        c1.Parameters.AddWithValue("@p3", TextBox1.Text)
                        c1.Parameters.AddWithValue("@p4", ComboBox4.Text)
                        c1.Parameters.AddWithValue("@p5", ComboBox2.Text)
                        c1.Parameters.AddWithValue("@p6", TextBox4.Text)
                        c1.Parameters.AddWithValue("@p7", TextBox5.Text)
                        c1.Parameters.AddWithValue("@p8", materialissuedate)
                        c1.ExecuteNonQuery()
                    End If
                End If
                ' Stock is reduced only for non-master saves. The reader is declared outside the
                ' inner Try so the Catch can close it.
                Dim arduprage As MySqlDataReader = Nothing
                Try
                    If CheckBox2.Checked = False Then
                        Dim reduceqty As String = "select quantity from materials where material=@material and submaterial=@submaterial"
                        Dim c2 As MySqlCommand = New MySqlCommand(reduceqty, con)
                        c2.Parameters.AddWithValue("@material", ComboBox4.Text)
                        c2.Parameters.AddWithValue("@submaterial", ComboBox2.Text)
                        arduprage = c2.ExecuteReader()
                        Dim reduceqty2 As Decimal
                        While (arduprage.Read())
                            ' Multiplying by 1 forces late-bound numeric conversion of both the
                            ' stored quantity and the typed text. If several rows match, the last
                            ' one wins. Example: stock 50 and TextBox4 = 12.5 give 37.5. If no row
                            ' matches, the value stays 0, but the update below then matches no row
                            ' either, so nothing changes.
                            reduceqty2 = (arduprage.GetValue(0) * 1) - ((TextBox4.Text) * 1)
                        End While
                        arduprage.Close()
                        Dim updateqty As String = "update materials set quantity=@quantity where material=@material and submaterial=@submaterial"
                        Dim c4 As MySqlCommand = New MySqlCommand(updateqty, con)
                        ' The new quantity is sent as text formatted with the current culture.
                        c4.Parameters.AddWithValue("@quantity", CStr(reduceqty2))
                        c4.Parameters.AddWithValue("@material", ComboBox4.Text)
                        c4.Parameters.AddWithValue("@submaterial", ComboBox2.Text)
                        c4.ExecuteNonQuery()
                    End If
                Catch ex As Exception
                    If arduprage IsNot Nothing Then arduprage.Close()
                End Try
                MsgBox("Record saved successfully", MsgBoxStyle.Information, "Saved")
            Else
                ' ListView2 columns as load_gpnodata builds them: 0 item, 1 color, 2 a constant 0,
                ' 3 summed dyngissuprog quantity, 4 summed dyngissu quantity, 5 address. An empty
                ' ListView2 saves nothing and gives no message.
                For i = 0 To ListView2.Items.Count - 1
                    If CheckBox2.Checked = True Then
                        Dim insertquery = "insert into dyngissumaster values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8)"
                        Dim C0 As MySqlCommand = New MySqlCommand(insertquery, con)
                        C0.Parameters.AddWithValue("@p1", TextBox2.Text)
                        C0.Parameters.AddWithValue("@p2", chalandate)
                        C0.Parameters.AddWithValue("@p3", TextBox1.Text)
                        C0.Parameters.AddWithValue("@p4", ListView2.Items(i).Text)
                        C0.Parameters.AddWithValue("@p5", ListView2.Items(i).SubItems(1).Text)
                        C0.Parameters.AddWithValue("@p6", ListView2.Items(i).SubItems(3).Text)
                        C0.Parameters.AddWithValue("@p7", ListView2.Items(i).SubItems(4).Text)
                        C0.Parameters.AddWithValue("@p8", materialissuedate)
                        C0.ExecuteNonQuery()
                    Else
                        ' Unlike the master insert, this one has a ninth value, the row's address
                        ' from column 5.
                        Dim insertquery = "insert into dyngissuprog values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9)"
                        Dim C1 As MySqlCommand = New MySqlCommand(insertquery, con)
                        C1.Parameters.AddWithValue("@p1", TextBox2.Text)
                        C1.Parameters.AddWithValue("@p2", chalandate)
                        C1.Parameters.AddWithValue("@p3", TextBox1.Text)
                        C1.Parameters.AddWithValue("@p4", ListView2.Items(i).Text)
                        C1.Parameters.AddWithValue("@p5", ListView2.Items(i).SubItems(1).Text)
                        C1.Parameters.AddWithValue("@p6", ListView2.Items(i).SubItems(3).Text)
                        C1.Parameters.AddWithValue("@p7", ListView2.Items(i).SubItems(4).Text)
                        C1.Parameters.AddWithValue("@p8", materialissuedate)
                        C1.Parameters.AddWithValue("@p9", ListView2.Items(i).SubItems(5).Text)
                        C1.ExecuteNonQuery()
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox("Error while save data '" & ex.ToString & "'")
        End Try
    End Function
    ''' <summary>
    ''' The loaders run one after another on the same connection, each closing its reader before the
    ''' next starts. lod_gpno runs last, so TextBox1 ends up holding the proposed next gpno.
    ''' CheckBox1 is re-enabled here after load_gpnodata may have disabled it.
    ''' </summary>
    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CheckBox1.Enabled = True
        loadDyername()
        load_Cmbsubmat()
        load_gpno()
        load_name()
        load_material()
        panelprint.Visible = False
        Panel6.Visible = False
        RadioButton3.Checked = True
        Panel7.Visible = False
        lod_gpno()
    End Sub
    ''' <summary>
    ''' Reads every gpno in dyngissu into TextBox1's autocomplete list and proposes the last value
    ''' read plus one, not the largest, and with no ORDER BY that row order is up to the server.
    ''' Example: rows 3, 7, 5 give 6. An empty table gives 1, and any error, such as a non-numeric
    ''' gpno, also gives 1.
    ''' </summary>
    Function challan()
        Dim challanquery = "select gpno from dyngissu"
        Dim c1 As MySqlCommand = New MySqlCommand(challanquery, con)
        Dim reader As MySqlDataReader = Nothing
        Dim challanno As Integer = 0
        Try
            reader = c1.ExecuteReader()
            While (reader.Read())
                challanno = reader.GetValue(0)
                TextBox1.AutoCompleteCustomSource.Add(CStr(challanno))
            End While

            reader.Close()
            TextBox1.Text = challanno + 1

        Catch ex As Exception
            TextBox1.Text = 1
        Finally
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Function
    ''' <summary>
    ''' The ExecuteReader call sits outside the Try, so a query failure is not caught here and goes
    ''' to the caller.
    ''' </summary>
    Public Function loadDyername() As Boolean
        cmbid.Items.Clear()
        Dim query3 As String
        query3 = "select distinct(dyrname) from dyngissuprog"
        Dim command As MySqlCommand
        command = New MySqlCommand(query3, con)
        Dim odr As MySqlDataReader
        odr = command.ExecuteReader

        Try
            While odr.Read

                ' GetString throws on a NULL dyrname, which jumps to the Catch, closes the reader
                ' and leaves the list only partly filled.
                cmbid.Items.Add(odr.GetString(0))
                cmbid.AutoCompleteCustomSource.Add(odr.GetString(0))

            End While
            odr.Close()
        Catch ex As Exception
            odr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Items is cleared but AutoCompleteCustomSource is not, so each call appends duplicate
    ''' suggestions. Errors are swallowed.
    ''' </summary>
    Public Function load_osno() As Boolean
        Try
            Dim pchno As Integer
            pchno = 0
            ComboBox1.Items.Clear()
            Dim query As String
            query = "select distinct(osno) from sheetdetails"
            Dim command As MySqlCommand
            command = New MySqlCommand(query, con)
            Dim odr As MySqlDataReader
            odr = command.ExecuteReader
            While odr.Read
                ComboBox1.Items.Add(odr.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(odr.GetString(0))
            End While
            odr.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Resets the quantity label and TextBox4 to 0 and clears TextBox2 before listing dyrname
    ''' values from dyngissu. TextBox2's items are not cleared first, so repeated calls duplicate
    ''' them.
    ''' </summary>
    Public Function load_name() As Boolean
        Try
            Labquantity.Text = 0.0
            TextBox4.Text = 0.0
            TextBox2.Text = ""
            Dim tagno As Integer
            tagno = 0
            Dim query As String
            query = "select distinct(dyrname) from dyngissu"
            Dim command As MySqlCommand
            command = New MySqlCommand(query, con)
            Dim odr As MySqlDataReader
            odr = command.ExecuteReader
            While odr.Read
                TextBox2.Items.Add(odr.GetString(0))
                TextBox2.AutoCompleteCustomSource.Add(odr.GetString(0))
            End While
            odr.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Unlike challan, this scans dyngissuprog for the true maximum gpno. Example: 4, 12, 9 give
    ''' 13.
    ''' </summary>
    Public Function lod_gpno() As Boolean
        TextBox1.Text = ""
        Dim max As Integer
        max = 0
        Dim maxno As Integer
        maxno = 0
        Dim query As String
        query = "select gpno from dyngissuprog"
        Dim command As MySqlCommand
        command = New MySqlCommand(query, con)
        Dim odr As MySqlDataReader
        odr = command.ExecuteReader
        maxno = 0
        Try
            ' A non-numeric or NULL gpno throws during the scan, and the Catch then sets 1, the
            ' same result as an empty table.
            While odr.Read
                maxno = odr.GetString(0) * 1
                If maxno > max Then
                    max = maxno
                End If
            End While
            odr.Close()

            TextBox1.Text = max + 1


        Catch ex As Exception
            TextBox1.Text = 1
            odr.Close()
        End Try
    End Function
    ''' <summary>
    ''' Fills ComboBox3 with distinct chno values from dyrrawmaterial. Errors are swallowed.
    ''' </summary>
    Public Function load_Chalan() As Boolean
        ComboBox3.Items.Clear()
        Try
            ComboBox3.Text = ""
            Dim pchno As Integer
            pchno = 0
            Dim query As String
            query = "select distinct (chno) from dyrrawmaterial"
            Dim command As MySqlCommand
            command = New MySqlCommand(query, con)
            Dim odr As MySqlDataReader
            odr = command.ExecuteReader
            While odr.Read
                ComboBox3.Items.Add(odr.GetString(0))
                ComboBox3.AutoCompleteCustomSource.Add(odr.GetString(0))
            End While
            odr.Close()
        Catch ex As Exception

        End Try

    End Function
    ''' <summary>
    ''' The two lookups sit in separate Try blocks, so a failure in the submaterial list does not
    ''' stop the address list in ComboBox1 from loading.
    ''' </summary>
    Public Function load_Cmbsubmat() As Boolean
        ComboBox2.Items.Clear()
        Try
            ComboBox2.Text = ""

            Dim tagno As Integer
            tagno = 0
            Dim query As String
            query = "select distinct (submaterial) from materials"
            Dim command As MySqlCommand
            command = New MySqlCommand(query, con)
            Dim odr As MySqlDataReader
            odr = command.ExecuteReader
            While odr.Read
                ComboBox2.Items.Add(odr.GetString(0))
                ComboBox2.AutoCompleteCustomSource.Add(odr.GetString(0))
            End While
            odr.Close()
        Catch ex As Exception

        End Try
        ' This replaces ComboBox1's items with dyngissumaster addresses, which also clears
        ' whatever load_osno put there.
        ComboBox1.Items.Clear()
        Try
            ComboBox1.Text = ""

            Dim tagno As Integer
            tagno = 0
            Dim query As String
            query = "select distinct (address) from dyngissumaster"
            Dim command As MySqlCommand
            command = New MySqlCommand(query, con)
            Dim odr As MySqlDataReader
            odr = command.ExecuteReader
            While odr.Read
                ComboBox1.Items.Add(odr.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(odr.GetString(0))
            End While
            odr.Close()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Enter with a gpno in TextBox1 loads that gpno's rows into ListView2. A blank box only shows
    ''' a message.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBox1.Text = Nothing Then
                MsgBox("Please enter Challan No", MsgBoxStyle.Information, "Blank Challan No")
            Else
                load_gpnodata()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Builds parallel lists tmp (item), itemadd (color) and address that share one index per
    ''' ListView2 row. It then fills Qty from summed dyngissu quantities and receiveqty from summed
    ''' dyngissuprog quantities for each item and color. CheckBox1 is disabled here and re-enabled
    ''' only on Load.
    ''' </summary>
    Function load_gpnodata()
        Dim command As New MySqlCommand
        Dim Itemname As New List(Of String) From {}
        Dim address As New List(Of String) From {}
        Dim itemadd As New List(Of String) From {}
        Dim query As String
        Dim Qty As New List(Of Decimal) From {}
        Dim closingqty As Decimal
        Dim odr As MySqlDataReader
        Dim tmp As New List(Of String) From {}
        Dim i As Integer
        i = 0
        Dim j As Boolean
        j = False
        CheckBox1.Enabled = False
        Dim receiveqty As New List(Of Decimal) From {}
        ListView2.Items.Clear()
        Itemname.Clear()
        itemadd.Clear()
        tmp.Clear()
        address.Clear()
        query = "select distinct(item) from dyngissuprog where gpno=@gpno"
        command = New MySqlCommand(query, con)
        command.Parameters.AddWithValue("@gpno", TextBox1.Text)
        odr = command.ExecuteReader
        While odr.Read
            Itemname.Add(odr.GetString(0))
        End While
        odr.Close()
        For i = 0 To Itemname.Count - 1
            ' DISTINCT applies to the color and address pair, so one color stored with two
            ' addresses yields two entries. Because the quantity sums below filter only by item
            ' and color, both rows show the same totals.
            query = "select distinct(color),address from dyngissuprog where item=@item and gpno=@gpno"
            command = New MySqlCommand(query, con)
            command.Parameters.AddWithValue("@item", Itemname(i))
            command.Parameters.AddWithValue("@gpno", TextBox1.Text)
            odr = command.ExecuteReader
            While odr.Read
                itemadd.Add(odr.GetString(0))
                tmp.Add(Itemname(i))
                address.Add(odr.GetString(1))
            End While
            odr.Close()
        Next
        closingqty = 0
        Qty.Clear()
        For i = 0 To tmp.Count - 1
            closingqty = 0
            query = "select quantity from dyngissu where item=@item and color=@color and gpno=@gpno"
            command = New MySqlCommand(query, con)
            command.Parameters.AddWithValue("@item", tmp(i))
            command.Parameters.AddWithValue("@color", itemadd(i))
            command.Parameters.AddWithValue("@gpno", TextBox1.Text)
            odr = command.ExecuteReader
            While odr.Read
                ' The quantity string is converted to a number by late binding. Example: "2.5" and
                ' "4" sum to 6.5. A NULL quantity throws, and this method does not catch it.
                closingqty = closingqty + (odr.GetString(0))
            End While
            odr.Close()
            Qty.Add(closingqty)
        Next
        ' closingqty is reset after every pair so each receiveqty entry holds only its own pair's
        ' total.
        closingqty = 0
        For i = 0 To tmp.Count - 1
            query = "select quantity from dyngissuprog where item=@item and color=@color and gpno=@gpno"
            command = New MySqlCommand(query, con)
            command.Parameters.AddWithValue("@item", tmp(i))
            command.Parameters.AddWithValue("@color", itemadd(i))
            command.Parameters.AddWithValue("@gpno", TextBox1.Text)
            odr = command.ExecuteReader
            While odr.Read
                closingqty = closingqty + (odr.GetString(0))
            End While
            odr.Close()
            receiveqty.Add(closingqty)
            closingqty = 0
        Next
        For i = 0 To tmp.Count - 1
            ' An aggregate without GROUP BY always returns exactly one row, so ListView2 gets one
            ' row per list index and Items(i) matches tmp(i).
            query = "select sum(quantity),address,dyrname from dyngissuprog where item=@item and color=@color and gpno=@gpno"
            command = New MySqlCommand(query, con)
            command.Parameters.AddWithValue("@item", tmp(i))
            command.Parameters.AddWithValue("@color", itemadd(i))
            command.Parameters.AddWithValue("@gpno", TextBox1.Text)
            odr = command.ExecuteReader
            While odr.Read
                ' j becomes True whenever the gpno has at least one item. An unknown gpno leaves
                ' tmp empty, skips this loop and reaches the message below.
                j = True
                ListView2.Items.Add(tmp(i))
                ListView2.Items(i).SubItems.Add(itemadd(i))
                ListView2.Items(i).SubItems.Add(0)
                ListView2.Items(i).SubItems.Add(Format(receiveqty(i), "0.000"))
                ListView2.Items(i).SubItems.Add(Format(Qty(i), "0.000"))
                ListView2.Items(i).SubItems.Add(address(i))
                ' Setting TextBox2 fires TextBox2_TextChanged, which reloads ComboBox3 with that
                ' name's pchno values.
                TextBox2.Text = odr.GetString(2)
            End While
            odr.Close()
        Next
        If j = False Then
            MsgBox("This GPNO Does Not Exist!", MsgBoxStyle.Information)
            Exit Function
        Else
        End If

    End Function

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged

    End Sub
    ''' <summary>
    ''' ShowDialog blocks until the edit form closes.
    ''' </summary>
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        Dim frmmatEdit As Editdyngissue = New Editdyngissue()
        frmmatEdit.ShowDialog()
        frmmatEdit.Focus()
    End Sub
    Public Function load_material() As Boolean
        ComboBox4.Items.Clear()
        Dim pchno As Integer
        pchno = 0
        Dim query As String
        query = "select distinct(material) from materials"
        Dim command As MySqlCommand
        command = New MySqlCommand(query, con)
        Dim odr As MySqlDataReader
        odr = command.ExecuteReader
        Try
            While odr.Read
                ComboBox4.Items.Add(odr.GetString(0))
                ComboBox4.AutoCompleteCustomSource.Add(odr.GetString(0))
            End While
            odr.Close()
        Catch ex As Exception
            odr.Close()
        End Try
    End Function
    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Opens issuerawmatfordyng modally in the same way as Button4.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        Dim frmissue As issuerawmatfordyng = New issuerawmatfordyng()
        frmissue.ShowDialog()
        frmissue.Focus()
    End Sub
    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub
    ''' <summary>
    ''' Runs on every change, whether from a keystroke or from code in load_gpnodata and
    ''' ComboBox3_KeyDown. Each run replaces ComboBox3's items with that name's pchno values from
    ''' dyrrawmaterial. The autocomplete source keeps growing because it is never cleared.
    ''' </summary>
    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        Try
            ComboBox3.Items.Clear()
            Dim query As String = "select distinct (pchno) from dyrrawmaterial where dyrname=@dyrname"
            Dim command As MySqlCommand = New MySqlCommand(query, con)
            command.Parameters.AddWithValue("@dyrname", TextBox2.Text)
            Dim reader As MySqlDataReader = command.ExecuteReader()

            While reader.Read
                ComboBox3.Items.Add(reader.GetString(0))
                ComboBox3.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Enter lists the dyngissu rows whose address equals ComboBox3's text into ListView1, and
    ''' save_data's blank check depends on those rows.
    ''' </summary>
    Private Sub ComboBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox3.KeyDown
        Dim odr As MySqlDataReader = Nothing
        If e.KeyCode = Keys.Enter Then
            If ComboBox3.Text = "" Then
                MsgBox("Please select Gpno")
                Exit Sub
            End If
            Try
                ListView1.Items.Clear()
                Dim i As Integer = 0
                Dim query As String
                query = "select * from dyngissu where address=@address"
                Dim command As MySqlCommand
                command = New MySqlCommand(query, con)
                command.Parameters.AddWithValue("@address", ComboBox3.Text)
                odr = command.ExecuteReader
                While odr.Read
                    ' In the column order save_data inserts into dyngissu, these are material,
                    ' submaterial, quantity, a blank column and the challan date. TextBox2 takes
                    ' the name from column 0, which in turn reloads ComboBox3's items.
                    ListView1.Items.Add(odr.GetString(3))
                    ListView1.Items.Item(i).SubItems.Add(odr.GetString(4))
                    ListView1.Items.Item(i).SubItems.Add(odr.GetString(5))
                    ListView1.Items.Item(i).SubItems.Add("")
                    ListView1.Items.Item(i).SubItems.Add(odr.GetString(1))
                    TextBox2.Text = odr.GetString(0)
                    i = i + 1
                End While
                odr.Close()

            Catch ex As Exception
                If odr IsNot Nothing Then odr.Close()
            End Try

            ' Focus moves on to ComboBox4, whose Enter handler continues to ComboBox2.
            ComboBox4.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Narrows ComboBox4 to the materials in dyrrawmaterial for the chosen pchno and the name in
    ''' TextBox2, replacing the full list from load_material.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox3.SelectedIndexChanged
        Dim reader As MySqlDataReader = Nothing
        Try
            ComboBox4.Items.Clear()

            Dim query As String = "select distinct (material) from dyrrawmaterial where pchno=@pchno and dyrname=@dyrname"
            Dim command As MySqlCommand = New MySqlCommand(query, con)
            command.Parameters.AddWithValue("@pchno", ComboBox3.Text)
            command.Parameters.AddWithValue("@dyrname", TextBox2.Text)
            reader = command.ExecuteReader()

            While reader.Read
                ComboBox4.Items.Add(reader.GetString(0))
                ComboBox4.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Fills ComboBox3 with distinct non-empty addresses from dyngissu. A NULL address throws in
    ''' GetString and ends the list at that row.
    ''' </summary>
    Function load_gpno()
        Dim odr As MySqlDataReader = Nothing
        Try
            ComboBox3.Items.Clear()
            Dim query As String
            query = "select distinct (address) from dyngissu"
            Dim command As MySqlCommand
            command = New MySqlCommand(query, con)
            odr = command.ExecuteReader
            While odr.Read
                If Not odr.GetString(0) = "" Then
                    ComboBox3.Items.Add(odr.GetString(0))
                    ComboBox3.AutoCompleteCustomSource.Add(odr.GetString(0))
                End If
            End While
            odr.Close()

        Catch ex As Exception
            If odr IsNot Nothing Then odr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Enter moves focus to ComboBox2, the next field in the keyboard entry sequence.
    ''' </summary>
    Private Sub ComboBox4_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBox4.KeyDown
        If e.KeyCode = Keys.Enter Then
            ComboBox2.Focus()
        End If
    End Sub
End Class
