' Looks up a received challan, shows its received records in ListView1 together with raw-stock and
' rate data, and writes edited rows back to the database. Pressing Enter in txtChallanNo fills
' listBaleNo and listQnty and builds one list view row per record. btnUpdate_Click pairs list view
' row i with entry i of those lists, so a lookup must come before an update. All queries share the
' connection con, so each reader is closed before the next command runs on it.
Imports MySql.Data.MySqlClient

Partial Public Class recieve2
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Friend WithEvents dtpDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtBaleNo As System.Windows.Forms.TextBox
    Friend WithEvents txtQnty As System.Windows.Forms.TextBox
    Friend WithEvents btnRecieve As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtChallanNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblReject As System.Windows.Forms.Label
    Friend WithEvents txtRejectCarpet As System.Windows.Forms.TextBox
    Friend WithEvents cbReject As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents txtLcno As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents txtOrderSheet As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Holds the received date of the looked-up challan as text; the update sends this text as the
    ''' received date and as the date of any new rawstock rows.
    ''' </summary>
    Friend WithEvents dtrtn As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtSlipNo As System.Windows.Forms.ComboBox
    Friend WithEvents txtId As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox5 As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Filled by txtRejectCarpet_TextChanged from the rows currently selected in ListView1.
    ''' </summary>
    Private indexes As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Class-level counter shared by several handlers; the later loops in txtChallanNo_KeyDown, the
    ''' For Each in txtRejectCarpet_TextChanged and the loop in btnUpdate_Click all reuse it.
    ''' </summary>
    Dim i As Integer
    ''' <summary>
    ''' These fields are reset by each caller just before calling seprateBale2 and read right after
    ''' it, so that call is expected to leave its results in them.
    ''' </summary>
    Private secondBal As String
    Dim char_firstBal As String
    Dim int_firstBal As Integer
    Dim char_secondBal As String
    Dim int_secondBal As Integer
    ''' <summary>
    ''' Both lists are cleared and refilled on each lookup, one entry per received record in reader
    ''' order. listBaleNo keeps the bale text as loaded, which the update uses as the key of the row
    ''' to rewrite. listQnty keeps the loaded quantity, against which the edited quantity is
    ''' compared.
    ''' </summary>
    Dim listBaleNo As New List(Of String)
    Dim listQnty As New List(Of String)

    ''' <summary>
    ''' Every step inside the If runs only on Enter; the four enable and visibility lines after End
    ''' If run on every key press in this box.
    ''' </summary>
    Private Sub txtChallanNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtChallanNo.KeyDown
        If e.KeyCode = Keys.Enter Then    'IF ENTER IS PRESSED
            ' Clearing first stops a second lookup from appending to the previous challan's
            ' entries, which would shift the index pairing used by the update.
            listBaleNo.Clear()
            listQnty.Clear()
            Button1.Visible = False 'HIDE BUTTON1
            dtrtn.Visible = True    'SHOW RECIEVED DATE IN A TEXTBOX
            dtpDate.Visible = False 'HIDE DATEPICKER CONTROL FOR RECIEVING CARPET ONLY
            ' Existence check: if no row matches, Read returns False and GetValue then throws, so
            ' the Catch below is the not-found path.
            Dim checkSql As Object = "select slipno from recieved where challan=@challan"  'CHECK IF CHALLAN EXIST
            Dim cmdSlip As New MySqlCommand(checkSql, con)
            cmdSlip.Parameters.AddWithValue("@challan", txtChallanNo.Text)
            Dim readSlip As MySqlDataReader
            readSlip = cmdSlip.ExecuteReader
            Dim existBale As Object
            Try
                readSlip.Read()
                existBale = readSlip.GetValue(0)
                readSlip.Close()
            Catch ex As Exception       'CHALLAN NOT EXIST
                MsgBox("Challan No. " + txtChallanNo.Text + " does not exist!", MsgBoxStyle.Exclamation, "Not Found")
                txtId.Text = ""
                txtOrderSheet.Text = ""
                txtSlipNo.Text = ""
                txtChallanNo.Focus()
                ListView1.Items.Clear()
                Exit Sub
            Finally
                readSlip.Close()
            End Try       'END CHECK CHALLAN EXIST
            ' From here the form is in update mode: the Update button is enabled and the Receive
            ' button is disabled.
            btnUpdate.Enabled = True    'ENABLE UPDATE BUTTON
            btnRecieve.Enabled = False  'DISABLE RECIEVE BUTTON
            Dim listQty, listCarpet, listWarp, listWeft, listPick, listChallan As List(Of String)
            listQty = New List(Of String)
            listCarpet = New List(Of String)
            listWarp = New List(Of String)
            listWeft = New List(Of String)
            listPick = New List(Of String)
            listChallan = New List(Of String)
            listChallan.Clear()
            Label11.Visible = False
            Label3.Visible = False
            Label16.Visible = True
            ListView1.Items.Clear()  'CLEAR LISTVIEW ITEMS
            Dim Sql As Object
            ' Columns are read by position, so the table's column order matters: 0, 1 and 2 go to
            ' the header boxes, 3 is the bale text, 7 the quantity and 12 the received date.
            Sql = "select * from recieved where challan=@challan"   'GET ALL INFO OF CHALLAN
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(Sql, con)
            cmd.Parameters.AddWithValue("@challan", txtChallanNo.Text)
            Dim read As MySqlDataReader
            read = cmd.ExecuteReader
            ' The header boxes are overwritten on each row, so after the loop they hold the values
            ' from the last record read.
            While read.Read
                txtId.Text = read.GetValue(0)
                txtSlipNo.Text = read.GetValue(2)
                txtOrderSheet.Text = read.GetValue(1)
                ' A null date cannot be converted to text and throws; the Catch then leaves the
                ' label with only its caption.
                Try
                    dtrtn.Text = read.GetValue(12)  'JUST A TIME SAVER. DTRECDAT
                    Label16.Text = "Recieved Date : " & read.GetValue(12)
                Catch ex As Exception
                    Label16.Text = "Recieved Date : "
                End Try
                ' int_firstBal is reset before each call and read after it. listQty is later used
                ' only for its count, which is one entry per record.
                int_firstBal = 0
                char_firstBal = ""
                Call seprateBale2(read.GetString(3))
                Dim int_BaleNo As Integer = int_firstBal
                listBaleNo.Add(read.GetValue(3))    'BALENO
                listQty.Add(int_BaleNo)             'QUANTITY
                listQnty.Add(read.GetValue(7))
                listCarpet.Add(read.GetValue(8))    'CARPET
                listWarp.Add(read.GetValue(9))      'WARP
                listWeft.Add(read.GetValue(10))     'WEFT
                listChallan.Add(read.GetString(11)) 'CHALLAN
                listPick.Add(read.GetValue(14))     'PICK
            End While
            ' Closed before the rawstock commands below, which run on the same connection.
            read.Close()        'FIND BAL AND ORDERSHEET FROM BALENO
            Dim orderSheet As String = ""
            ' This loop declares its own i, unlike the two later loops, which use the class field.
            For i As Integer = 0 To listQty.Count - 1
                int_firstBal = 0    'FIRST BAL
                char_firstBal = " "
                ' Only the text before the first hyphen is used as the rawstock key, so a range
                ' such as "X 3-X 7" is looked up as "X 3".
                Dim array_firstBal() As String = Split(listBaleNo.Item(i), "-")
                Sql = "select quality, design, color, siz, shape,osno,recdat,rejected from rawstock where baleno=@baleno"
                cmd = New MySqlCommand(Sql, con)
                cmd.Parameters.AddWithValue("@baleno", array_firstBal(0))
                read = cmd.ExecuteReader
                While read.Read                                 'ADD INTO LISTVIEW
                    ' Column map of each row: 0 quantity, 1 bale, 2 quality, 3 design, 4 color, 5
                    ' recieved column 11, 6 shape, 8 recieved column 10, 9 column 8, 10 column 9,
                    ' 13 column 14, 14 rejected, 15 osno. Columns 7, 11, 12 and 16 to 19 start
                    ' empty. Later code addresses columns only by these numbers.
                    ListView1.Items.Add(listQnty.Item(i))
                    ListView1.Items.Item(i).SubItems.Add(listBaleNo.Item(i))
                    ListView1.Items.Item(i).SubItems.Add(read.GetValue(0))
                    ListView1.Items.Item(i).SubItems.Add(read.GetValue(1))
                    ListView1.Items.Item(i).SubItems.Add(read.GetValue(2))
                    ListView1.Items.Item(i).SubItems.Add(listChallan.Item(i))
                    ListView1.Items.Item(i).SubItems.Add(read.GetValue(4))
                    ListView1.Items.Item(i).SubItems.Add("")
                    ListView1.Items.Item(i).SubItems.Add(listWeft.Item(i))
                    ListView1.Items.Item(i).SubItems.Add(listCarpet.Item(i))
                    ListView1.Items.Item(i).SubItems.Add(listWarp.Item(i))
                    ListView1.Items.Item(i).SubItems.Add("")
                    ListView1.Items.Item(i).SubItems.Add("")
                    ListView1.Items.Item(i).SubItems.Add(listPick.Item(i))
                    ListView1.Items.Item(i).SubItems.Add(read.GetValue(7))
                    ListView1.Items.Item(i).SubItems.Add(read.GetValue(5))
                    ListView1.Items.Item(i).SubItems.Add("")
                    ListView1.Items.Item(i).SubItems.Add("")
                    ListView1.Items.Item(i).SubItems.Add("")
                    ListView1.Items.Item(i).SubItems.Add("")
                    ' Overwritten for each row read, so the rate lookup below uses the osno of the
                    ' last rawstock row read.
                    orderSheet = read.GetValue(5)
                End While
                read.Close()
            Next                 'END FIND BAL, ORDERSHEET

            'GET RECDATE, DDAT OF SELECTED ITEM FROM RECIEVED TABLE AND SHOW IN LISTVIEW
            For i = 0 To ListView1.Items.Count - 1
                ' The parameters do not depend on i, so each row is filled from the same query.
                ' Because the While loop overwrites, the values come from the last matching
                ' record.
                Sql = "select recdate,ddat from recieved where id=@id and slipno=@slipno"
                cmd = New MySqlCommand(Sql, con)
                cmd.Parameters.AddWithValue("@id", txtId.Text)
                cmd.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                read = cmd.ExecuteReader
                While read.Read
                    Try
                        ' A null column throws on GetString; the empty Catch leaves the cell
                        ' blank.
                        ListView1.Items.Item(i).SubItems(16).Text = read.GetString(0)   'Recdate
                        ListView1.Items.Item(i).SubItems(17).Text = read.GetString(1)   'ddate
                    Catch ex As Exception
                    End Try
                End While
                read.Close()
            Next                 'END GETRECDAT, DDAT

            'GET WEAVINGRATE AND (SAVAR * PICK) FROM ISUMASTERRATE
            For i = 0 To ListView1.Items.Count - 1
                ' The rate row is matched on order sheet, slip, id, and the row's quality, design
                ' and column 5. Columns 3 and 5 of the result are then read by position.
                Dim sqlIsu As String = "select * from isumasterrate where osno=@osno and slipno=@slipno and id=@id and qlty=@qlty and design=@design and siz=@siz"
                Dim cmdIsu As New MySqlCommand(sqlIsu, con)
                cmdIsu.Parameters.AddWithValue("@osno", orderSheet)
                cmdIsu.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                cmdIsu.Parameters.AddWithValue("@id", txtId.Text)
                cmdIsu.Parameters.AddWithValue("@qlty", ListView1.Items.Item(i).SubItems(2).Text)
                cmdIsu.Parameters.AddWithValue("@design", ListView1.Items.Item(i).SubItems(3).Text)
                cmdIsu.Parameters.AddWithValue("@siz", ListView1.Items.Item(i).SubItems(5).Text)
                Dim readIsu As MySqlDataReader
                readIsu = cmdIsu.ExecuteReader
                ' Read's result is not checked; when no row matches, GetValue throws and the Catch
                ' blanks both rate cells.
                readIsu.Read()
                Try
                    ListView1.Items(i).SubItems(18).Text = readIsu.GetValue(3) 'WEAVINGRATE
                    ListView1.Items.Item(i).SubItems(19).Text = readIsu.GetValue(5) '(SAVAR * PICK)
                Catch ex As Exception
                    ListView1.Items(i).SubItems(18).Text = ""
                    ListView1.Items.Item(i).SubItems(19).Text = ""
                End Try
                readIsu.Close()
            Next
        End If
        txtQnty.Enabled = False
        txtBaleNo.Enabled = False
        Button3.Enabled = True
        Button3.Visible = True
    End Sub

    ''' <summary>
    ''' Shows the reject box and its label only while the check box is ticked.
    ''' </summary>
    Private Sub cbReject_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If cbReject.Checked Then
            lblReject.Visible = True
            txtRejectCarpet.Visible = True
        Else
            lblReject.Visible = False
            txtRejectCarpet.Visible = False
        End If
    End Sub

    Private Sub txtRejectCarpet_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs)
        ToolTip1.Active = True
        ToolTip1.ShowAlways = True
    End Sub

    ''' <summary>
    ''' Copies the reject text into column 14 of each selected row; that column is what the update
    ''' splits into rejected bale numbers. Any exception is discarded.
    ''' </summary>
    Private Sub txtRejectCarpet_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            indexes = ListView1.SelectedIndices
            i = 0
            For Each i In indexes
                ListView1.Items(i).SubItems(14).Text = txtRejectCarpet.Text
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Three steps run in order for each ticked row: rewrite the received record, optionally
    ''' rewrite the rate, then add or remove rawstock rows. Each command runs on its own, so an
    ''' error partway leaves earlier rows written and stops the rest.
    ''' </summary>
    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        'ONE BALENO MULTIPLE QUANTITY 
        '**UPDATE RECIEVED INFO
        '**CHECK IF SEND INFO IS CHANGED, UPDATE ISUMASTER, UPDATE RECIEVED
        '**GOTO RAWSTOCK AND UPDATE
        Dim check As Boolean = False
        Dim arViewItems() As Char
        ' startBal and listBal are set once before the row loop, so they carry over from one
        ' ticked row to the next.
        Dim startBal As Integer = 0     'to get the last item of a range.
        Dim listBal As List(Of String)
        Dim strBal As String
        Dim strInsert As String
        Dim j As Integer
        Dim cmdInsert As MySqlCommand
        Dim readSearch As MySqlDataReader
        ' Ticked means the row's check box, not its selection.
        For selectedItem = 0 To ListView1.Items.Count - 1    'CHECK ANY ITEM IS SELECTED
            If ListView1.Items.Item(selectedItem).Checked Then
                check = True
                Exit For
            End If
        Next                                                    'CHECK FOR SELECTED ITEM END
        If check = False Then
            MsgBox("Please Tick The Items Which You Want To Update", MsgBoxStyle.Information, "Tick Items")
        Else
            check = False
            Dim confirm As MsgBoxResult = MsgBox("Are you sure to update Rec.Carpet?", vbYesNo, "Update Data")
            If confirm = MsgBoxResult.No Then
                Exit Sub
            Else
                startBal = 0
                listBal = New List(Of String)       'create a new list
                Try
                    For i = 0 To ListView1.Items.Count - 1 'GETING THE INFO
                        If ListView1.Items.Item(i).Checked Then
                            ' Splits column 14 on commas. Only text followed by a comma is
                            ' collected, so "3,7," gives "3" and "7", while "3,7" gives only "3".
                            arViewItems = ListView1.Items.Item(i).SubItems(14).Text.ToCharArray
                            For x As Integer = 0 To arViewItems.Length - 1 'CIRCLE THROUGH THE CHAR ARRAY STRING
                                If arViewItems(x) = "," Then 'make another small array
                                    strBal = ""
                                    For j = startBal To (x - 1)
                                        strBal += arViewItems(j)
                                    Next
                                    listBal.Add(strBal)
                                    startBal = x + 1
                                End If
                            Next
                            '**UPDATE RECIEVED
                            Dim sqlUpdateRecieve As Object = "update recieved set recievedsiz=@recievedsiz,baleno=@baleno, quantity=@quantity, penalty=@penalty, weight=@weight, remarks=@remarks,recdate=@recdate,comm =@comm where baleno=@oldbaleno"
                            Dim cmdUpdateRecieve As New MySqlCommand(sqlUpdateRecieve, con)
                            cmdUpdateRecieve.Parameters.AddWithValue("@recievedsiz", ListView1.Items.Item(i).SubItems(5).Text)
                            cmdUpdateRecieve.Parameters.AddWithValue("@baleno", ListView1.Items.Item(i).SubItems(1).Text)
                            cmdUpdateRecieve.Parameters.AddWithValue("@quantity", ListView1.Items.Item(i).Text)
                            ' Parameters come from columns by position: penalty from column 9,
                            ' which was loaded from recieved column 8; weight from column 8,
                            ' loaded from column 10; and remarks from column 10, loaded from
                            ' column 9.
                            cmdUpdateRecieve.Parameters.AddWithValue("@penalty", ListView1.Items.Item(i).SubItems(9).Text)
                            cmdUpdateRecieve.Parameters.AddWithValue("@weight", ListView1.Items.Item(i).SubItems(8).Text)
                            cmdUpdateRecieve.Parameters.AddWithValue("@remarks", ListView1.Items.Item(i).SubItems(10).Text)
                            ' dtpDate is hidden after a lookup, so the received date is the
                            ' one shown in dtrtn.
                            cmdUpdateRecieve.Parameters.AddWithValue("@recdate", dtrtn.Text)
                            ' comm is taken from column 13, which was loaded from recieved column
                            ' 14.
                            cmdUpdateRecieve.Parameters.AddWithValue("@comm", ListView1.Items.Item(i).SubItems(13).Text)
                            cmdUpdateRecieve.Parameters.AddWithValue("@oldbaleno", listBaleNo.Item(i))
                            cmdUpdateRecieve.ExecuteNonQuery()

                            '**CHECK IF SEND INFO IS CHANGED, UPDATE ISUMASTER, UPDATE RECIEVED
                            If CheckBox5.Checked Then
                                Dim weavingRate, comission As Decimal
                                Dim osno, quality, design, siz As String
                                weavingRate = 0
                                comission = 0
                                osno = ""
                                quality = ""
                                design = ""
                                siz = ""
                                ' Assigning cell text to a Decimal throws on empty or non-numeric
                                ' text. The outer catch then shows the error and stops the loop;
                                ' rows already written stay written.
                                weavingRate = ListView1.Items.Item(i).SubItems(18).Text
                                comission = ListView1.Items.Item(i).SubItems(19).Text
                                ' This update uses the row's own osno from column 15, while the
                                ' lookup used the osno of the last rawstock row read.
                                osno = ListView1.Items.Item(i).SubItems(15).Text
                                quality = ListView1.Items.Item(i).SubItems(2).Text
                                design = ListView1.Items.Item(i).SubItems(3).Text
                                siz = ListView1.Items.Item(i).SubItems(5).Text
                                Dim sqlUpdateIsu As String = "update isumasterrate set weavingrate = @weavingrate, comission = @comission where osno=@osno and id=@id and slipno=@slipno and qlty=@qlty and design=@design and siz=@siz"
                                Dim cmdUpdateIsu As New MySqlCommand(sqlUpdateIsu, con)      'UPDATE ISUDATE FOR ALL THE CHECKED ITEM
                                cmdUpdateIsu.Parameters.AddWithValue("@weavingrate", weavingRate)
                                cmdUpdateIsu.Parameters.AddWithValue("@comission", comission)
                                cmdUpdateIsu.Parameters.AddWithValue("@osno", osno)
                                cmdUpdateIsu.Parameters.AddWithValue("@id", txtId.Text)
                                cmdUpdateIsu.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
                                cmdUpdateIsu.Parameters.AddWithValue("@qlty", quality)
                                cmdUpdateIsu.Parameters.AddWithValue("@design", design)
                                cmdUpdateIsu.Parameters.AddWithValue("@siz", siz)
                                cmdUpdateIsu.ExecuteNonQuery()
                            End If                                                                           '**end update isumasteR

                            '**UPDATE RAWSTOCK
                            If Val(ListView1.Items.Item(i).Text) > Val(listQnty.Item(i)) Then                   'ADD ITEM
                                Dim int_newBale, int_baleStart As Integer
                                Dim string_newBale, string_baleStart As String
                                int_secondBal = 0
                                char_secondBal = " "
                                secondBal = ""
                                ' seprateBale2 runs twice: once on the loaded bale text and once
                                ' on the edited text. int_secondBal and char_secondBal are
                                ' captured after each call.
                                Dim baleStart As String = listBaleNo.Item(i)
                                Call seprateBale2(baleStart)
                                int_baleStart = int_secondBal
                                string_baleStart = char_secondBal
                                int_secondBal = 0
                                char_secondBal = " "
                                secondBal = ""
                                Dim newBale As String = ListView1.Items.Item(i).SubItems(1).Text
                                Call seprateBale2(newBale)
                                int_newBale = int_secondBal
                                string_newBale = char_secondBal
                                ' Inserts one rawstock row per new number. If int_secondBal came
                                ' back as 8 for the loaded text and 10 for the edited text, rows 9
                                ' and 10 are inserted.
                                For z = int_baleStart + 1 To int_newBale
                                    Dim rejected As String = "No"
                                    For rej As Integer = 0 To listBal.Count - 1
                                        ' VB compares the integer with the list text numerically,
                                        ' so a reject entry "9" marks bale 9 as rejected.
                                        If z = listBal.Item(rej) Then
                                            rejected = "Yes"
                                            Exit For
                                        End If
                                    Next
                                    ' Values go in by column position, and the eighth value is the
                                    ' literal '1'. The check in the branch below treats an instock
                                    ' of "0" as issued.
                                    Dim sqlInsert As String = "insert into rawstock values(@osno, @baleno, @qlty, @design, @siz, @color, @shape, '1', @col7, @rejected, @remarks, @recdat, @col11)"
                                    Dim cmdInsertRaw As New MySqlCommand(sqlInsert, con)
                                    cmdInsertRaw.Parameters.AddWithValue("@osno", txtOrderSheet.Text)
                                    ' The bale text is the prefix, then a space when the prefix is
                                    ' not empty, then the number. A prefix "X" with number 9 gives
                                    ' "X 9".
                                    cmdInsertRaw.Parameters.AddWithValue("@baleno", string_baleStart & If(string_baleStart = "", "", " ") & z)
                                    cmdInsertRaw.Parameters.AddWithValue("@qlty", ListView1.Items.Item(i).SubItems(2).Text)
                                    cmdInsertRaw.Parameters.AddWithValue("@design", ListView1.Items.Item(i).SubItems(3).Text)
                                    cmdInsertRaw.Parameters.AddWithValue("@siz", ListView1.Items.Item(i).SubItems(5).Text)
                                    cmdInsertRaw.Parameters.AddWithValue("@color", ListView1.Items.Item(i).SubItems(4).Text)
                                    cmdInsertRaw.Parameters.AddWithValue("@shape", ListView1.Items.Item(i).SubItems(6).Text)
                                    cmdInsertRaw.Parameters.AddWithValue("@col7", ListView1.Items.Item(i).SubItems(7).Text)
                                    cmdInsertRaw.Parameters.AddWithValue("@rejected", rejected)
                                    cmdInsertRaw.Parameters.AddWithValue("@remarks", ListView1.Items.Item(i).SubItems(10).Text)
                                    cmdInsertRaw.Parameters.AddWithValue("@recdat", dtrtn.Text)
                                    cmdInsertRaw.Parameters.AddWithValue("@col11", ListView1.Items.Item(i).SubItems(11).Text)
                                    cmdInsertRaw.ExecuteNonQuery()
                                Next
                            ElseIf Val(ListView1.Items.Item(i).Text) < Val(listQnty.Item(i)) Then
                                'CHECK IF ITEMS HAS BEEN ISSUED
                                int_secondBal = 0
                                char_secondBal = " "
                                secondBal = ""
                                Dim issued As Boolean = False
                                Dim baleStart As String = listBaleNo.Item(i)
                                Call seprateBale2(baleStart)
                                Dim int_baleStart As Integer = int_secondBal
                                Dim string_baleStart As String = char_secondBal
                                int_secondBal = 0
                                char_secondBal = " "
                                secondBal = ""
                                Dim newBale As String = ListView1.Items.Item(i).SubItems(1).Text
                                Call seprateBale2(newBale)
                                Dim int_newBale As Integer = int_secondBal
                                Dim string_newBale As String = char_secondBal
                                ' Checks each bale about to be removed. If the numbers came back
                                ' as 10 for the loaded text and 8 for the edited text, bales 9 and
                                ' 10 are checked.
                                For m = int_newBale + 1 To int_baleStart            'FOR COLLECTIG INFO FROM iSSUDATE
                                    strInsert = "select instock from rawstock where baleno=@baleno"
                                    cmdInsert = New MySqlCommand(strInsert, con)
                                    cmdInsert.Parameters.AddWithValue("@baleno", string_baleStart & If(string_baleStart = "", "", " ") & m)
                                    readSearch = cmdInsert.ExecuteReader
                                    Try
                                        While readSearch.Read
                                            ' Exit For leaves the For loop, not just the While, so
                                            ' checking stops at the first issued bale. Finally
                                            ' still closes the reader.
                                            If readSearch.GetValue(0) = "0" Then
                                                MsgBox(CarpetName & " " & string_baleStart & " " & m & " has been already issued." & vbCr & "You can't change the selected stock quantity.", MsgBoxStyle.Exclamation, "Unable To Update")
                                                issued = True
                                                Exit For
                                            End If
                                        End While
                                        readSearch.Close()
                                    Catch ex As Exception

                                    Finally
                                        readSearch.Close()
                                    End Try
                                Next
                                ' Deletes the same range only when no bale in it was issued. The
                                ' received row above has been rewritten in either case.
                                If issued = False Then
                                    For n = int_newBale + 1 To int_baleStart
                                        strInsert = "delete  from rawstock where baleno=@baleno"
                                        cmdInsert = New MySqlCommand(strInsert, con)
                                        cmdInsert.Parameters.AddWithValue("@baleno", string_baleStart & If(string_baleStart = "", "", " ") & n)
                                        cmdInsert.ExecuteNonQuery()
                                    Next
                                End If
                            End If
                        End If
                        '**UPDATE RAWSTOCK END
                    Next
                    ' Reached only when every ticked row went through without an exception.
                    ' Clearing the list view means a new lookup is needed before the next update.
                    MsgBox("Stock Updated Successfully.", MsgBoxStyle.Information, "Updated")
                    ListView1.Items.Clear()
                    txtQnty.Enabled = True
                    txtBaleNo.Enabled = True
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                End Try
            End If

        End If
    End Sub
    Private Sub txtChallanNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Panel4_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub

    ''' <summary>
    ''' Reads every carpetno value and splits each into its digits and its other characters. Digits
    ''' anywhere in the value are joined into one number, so "A1B2" gives 12 and the text "AB".
    ''' </summary>
    Public Function auto_crptno()
        Dim lastnum As Integer = 0           'lastnum holds the highest number of the carpetno
        Dim num As Integer = 0                  'Num holds each carpet number.
        Dim carpetno As String                        'stores each row of carpetno
        Dim textno As String = ""  'textno holds the carpet no name.e.g. SK
        Dim carpetLen As Integer            'length of carpetno.it helps to separate char and int value e.g. SK12 to SK and 12
        Dim intCharacter As Integer             'This holds the numeric character after converting string to integer
        Dim character As String

        Dim sql As String = "select carpetno from carpetno"
        Dim cmd As New MySqlCommand(sql, con)
        Dim dataread As MySqlDataReader = cmd.ExecuteReader            'going to read all the data of 'select carpetno from carpetno'
        While dataread.Read
            num = 0               'set num value 0 because num must be 0 for every new loop
            textno = ""
            carpetno = dataread.GetValue(0)               'store each carpetno to carpetno variable from dataread
            carpetLen = Len(carpetno)           'store the length of CArpetno to carpetLen variable

            ' This i is local and hides the class field inside the loop.
            For i As Integer = 1 To carpetLen       'loop through all the characters of the carpetno
                character = Mid$(carpetno, i, 1)
                If character = Nothing Then
                    'this conditon must come first than from second condition because if character = null
                Else
                    If IsNumeric(character) Then  'if character is numeric
                        intCharacter = CInt(character)      'convert character which is string to integer
                        num = num * 10 + intCharacter 'if previous value is also numeric then num=num*10 + intCharacter e.g. carpet no is SK25 then num = 2 then 2*10 + 5 = 25
                    Else

                    End If
                End If
                ' Non-digit characters are appended in order, so "SK25" gives "SK".
                If IsNumeric(character) = False Then    'separating number and text
                    If Mid$(carpetno, i, 1) = "" Then
                    Else

                        textno = textno & character
                    End If
                End If            'if character is not number then adding textno e.g. SK


            Next
            ' lastnum keeps the largest number seen across all rows.
            If num > lastnum Then 'lastnum holds the last highest number e.g. 4 in SK4 
                lastnum = num
            End If

        End While
        dataread.Close()

        ' Uses carpetno from the last row read, written on both sides of a hyphen. With no rows,
        ' carpetno is Nothing and the box shows just "-".
        txtLcno.Text = carpetno & "-" & carpetno

    End Function


    Private Sub txtId_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtSlipNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub txtOrderSheet_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' On Enter, calls loadData_id and then moves focus to the list view.
    ''' </summary>
    Private Sub txtOrderSheet_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            loadData_id()
            ListView1.Focus()
        End If

    End Sub

    Private Sub txtOrderSheet_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter in the list view moves focus to the quantity box.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtQnty.Focus()
        End If
    End Sub
End Class
