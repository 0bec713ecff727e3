' Records carpet bales straight into stock tables through a Windows form that uses the shared
' MySQL connection con. On load it opens the connection, sets the target table label and fills the
' order-sheet, collection, lookup and size combo boxes; pressing Enter then moves the operator
' from the bale number through collection, quality, design, color, size, shape and remarks to the
' Add button. Add checks the required fields, resyncs the list row counter, writes new lookup
' values, saves the bale through saveData and reloads the lookups. Picking a collection fills a
' popup list whose chosen row is copied back into the entry fields, and the unit radio buttons
' decide both the unit code that is saved and which sizes are offered.
Imports MySql.Data.MySqlClient
Public Class DirectStockEntry

    ''' <summary>
    ''' Display label that displayName derives from EnterStockTable; saveData compares it with "Raw
    ''' Stock" to decide whether a rejected bale needs the move-to-raw-stock prompt. It stays
    ''' Nothing when EnterStockTable matches none of the three known names.
    ''' </summary>
    Dim tableNam As String
    ''' <summary>
    ''' Serves only as a loop counter in show_issue_carpet.
    ''' </summary>
    Dim totalcount As Integer
    ''' <summary>
    ''' Index at which saveData writes the sub-items of the row it has just added to ListView1, so
    ''' it must equal the item count before that add. show_issue_carpet sets it, and saveData
    ''' advances it by one after each row.
    ''' </summary>
    Dim listCount As Integer = 0
    Dim insxx As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Last index picked in the ListView2 collection popup, set in ListView2_SelectedIndexChanged
    ''' and read by the handlers that copy that row into the entry fields. It starts at 0, so a copy
    ''' made before any selection uses the first row.
    ''' </summary>
    Dim indxx As Integer
    ''' <summary>
    ''' Sets listCount to the number of rows already in ListView1 and blanks the totpc label. It
    ''' runs just before saveData so that saveData's sub-item writes land on the row it appends:
    ''' with 3 rows present, the new row is Items(3). Returns the default False.
    ''' </summary>
    Public Function show_issue_carpet() As Boolean
        Dim cr As Integer
        For cr = 0 To ListView1.Items.Count - 1
        Next
        listCount = ListView1.Items.Count
        totpc.Text = ""
        For totalcount = 0 To ListView1.Items.Count - 1

        Next
    End Function
    ''' <summary>
    ''' Nothing is saved unless raw stock, finished stock or rejected is ticked. The steps run in
    ''' this order: validation, listCount resync, lookup inserts, the save itself, and then loadAll
    ''' so that values just added to the lookup tables appear in the combo boxes.
    ''' </summary>
    Private Sub btnAddList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddList.Click
        If rbFinishedStock.Checked = False And rbRawStock.Checked = False And cbRejected.Checked = False Then
            MsgBox("Please select raw or finished stock")
        Else
            If check_first() = True Then Exit Sub
            show_issue_carpet()
            distinctQDSCS()
            saveData()
            loadAll()
            txtBaleNo.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Returns True at the first empty required field, after a message and, for every field but the
    ''' order sheet, a focus move to it. The checks run order sheet, bale, quality, design, size,
    ''' color; shape and remarks are optional. When every field is filled, control falls through and
    ''' the default False is returned, which lets btnAddList_Click go on.
    ''' </summary>
    Public Function check_first() As Boolean
        If cbOrdNo.Text = "" Then
            MsgBox("Please select ordersheet no.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Ordersheet No. Not Found")
            Return True
        End If
        If txtBaleNo.Text = "" Then
            MsgBox("Please enter " & CarpetName, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "No Bale No. Found")
            txtBaleNo.Focus()
            Return True
        End If
        If cbQuality.Text = "" Then
            MsgBox("Please fill Quality correctly.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            cbQuality.Focus()
            Return True
        End If
        If cbDesign.Text = "" Then
            MsgBox("Please fill Design.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            cbDesign.Focus()
            Return True
        End If
        If cbSize.Text = "" Then
            MsgBox("Please fill Size.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            cbSize.Focus()
            Return True
        End If
        If cbColor.Text = "" Then
            MsgBox("Please fill Color.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
            cbColor.Focus()
            Return True
        Else
        End If
    End Function
    ''' <summary>
    ''' Looks the bale number up in rawstock, finishedstock, tempstock and purchase, in that order,
    ''' and returns True with a message at the first table that holds it. ExecuteScalar gives
    ''' Nothing when no row matches, and a VB string compared with Nothing is also equal for an
    ''' empty string, so both count as not found. A failing query is swallowed and the search moves
    ''' on.
    ''' </summary>
    Function check() As Boolean
        Dim code As String
        Dim cmd As MySqlCommand
        Dim qry1 As String
        Try
            qry1 = "select baleno from  rawstock where (baleno = @baleno) "
            cmd = New MySqlCommand(qry1, con)
            cmd.Parameters.AddWithValue("@baleno", txtBaleNo.Text)
            code = CStr(cmd.ExecuteScalar())

            If code = Nothing Then
            Else
                MsgBox(CarpetName + "is Allready Exist.")
                txtBaleNo.Focus()
                Return True
            End If
        Catch ex As Exception

        End Try

        Try
            qry1 = "select baleno from  finishedstock where (baleno = @baleno) "
            cmd = New MySqlCommand(qry1, con)
            cmd.Parameters.AddWithValue("@baleno", txtBaleNo.Text)
            code = CStr(cmd.ExecuteScalar())

            If code = Nothing Then
            Else
                MsgBox(CarpetName + "is Allready Exist.")
                txtBaleNo.Focus()
                Return True
            End If
        Catch ex As Exception

        End Try

        Try
            qry1 = "select baleno from  tempstock where (baleno = @baleno) "
            cmd = New MySqlCommand(qry1, con)
            cmd.Parameters.AddWithValue("@baleno", txtBaleNo.Text)
            code = CStr(cmd.ExecuteScalar())

            If code = Nothing Then
            Else
                MsgBox(CarpetName + "is Allready Exist.")
                txtBaleNo.Focus()
                Return True
            End If
        Catch ex As Exception

        End Try

        Try
            qry1 = "select baleno from  purchase where (baleno = @baleno) "
            cmd = New MySqlCommand(qry1, con)
            cmd.Parameters.AddWithValue("@baleno", txtBaleNo.Text)
            code = CStr(cmd.ExecuteScalar())

            If code = Nothing Then
            Else
                MsgBox(CarpetName + "is Allready Exist.")
                txtBaleNo.Focus()
                Return True
            End If
        Catch ex As Exception

        End Try


        If code = Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Inserts the current quality, design, size, color and shape texts into their lookup tables.
    ''' Each insert sits in its own Try, so an insert the database refuses is ignored and the rest
    ''' still run. Shape is inserted even when its box is blank, and the combo lists show these rows
    ''' only after loadAll runs again.
    ''' </summary>
    Function distinctQDSCS() As Boolean
        Try
            Dim cms As MySqlCommand
            Dim ins As String
            ins = "insert into quality values(@value)"
            cms = New MySqlCommand(ins, con)
            cms.Parameters.AddWithValue("@value", cbQuality.Text)
            cms.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            Dim cmd1 As MySqlCommand
            Dim ins1 As String
            ins1 = "insert into design values(@value)"
            cmd1 = New MySqlCommand(ins1, con)
            cmd1.Parameters.AddWithValue("@value", cbDesign.Text)
            cmd1.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            Dim cmd2 As MySqlCommand
            Dim ins2 As String
            ins2 = "insert into siz values(@value)"
            cmd2 = New MySqlCommand(ins2, con)
            cmd2.Parameters.AddWithValue("@value", cbSize.Text)
            cmd2.ExecuteNonQuery()
        Catch ex As Exception

        End Try


        Try
            Dim cmd3 As MySqlCommand
            Dim ins3 As String
            ins3 = "insert into color values(@value)"
            cmd3 = New MySqlCommand(ins3, con)
            cmd3.Parameters.AddWithValue("@value", cbColor.Text)
            cmd3.ExecuteNonQuery()
        Catch ex As Exception

        End Try

        Try
            Dim cmd4 As MySqlCommand
            Dim ins4 As String
            ins4 = "insert into shape values(@value)"
            cmd4 = New MySqlCommand(ins4, con)
            cmd4.Parameters.AddWithValue("@value", cbShape.Text)
            cmd4.ExecuteNonQuery()
        Catch ex As Exception

        End Try


    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' The connection must be open before any query, and displayName must set tableNam before
    ''' saveData can use it. mtr_fet_lodsz runs last and filters sizes by whichever unit radio
    ''' button is checked when the form opens.
    ''' </summary>
    Private Sub DirectStockEntry_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ConnectToDatabase()
        displayName()
        lblCarpet.Text = CarpetName
        loadAll()
        loadOS()
        loadCollection()
        mtr_fet_lodsz()

    End Sub
    ''' <summary>
    ''' Clears and refills the order-sheet combo with every osno in ascending order. The reader is
    ''' closed before con runs another command, because a MySQL connection serves one open reader at
    ''' a time.
    ''' </summary>
    Function loadOS() As Boolean
        cbOrdNo.Items.Clear()
        Dim qry As String
        Dim cmd As MySqlCommand
        qry = "select osno from ordersheet order by osno "
        cmd = New MySqlCommand(qry, con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader()
        While reader.Read
            cbOrdNo.Items.Add(reader.GetValue(0))
        End While
        reader.Close()
    End Function
    ''' <summary>
    ''' Adds each distinct collection number to both the collection combo's items and its
    ''' autocomplete source. Neither list is cleared first; the form's Load handler is where it
    ''' runs. The reader is closed in Finally even when reading fails.
    ''' </summary>
    Function loadCollection() As Boolean

        Dim qry As String
        Dim cmd As MySqlCommand
        qry = "select distinct(collectionno) from collection order by collectionno "
        cmd = New MySqlCommand(qry, con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader()
        Try
            While reader.Read
                cmbcol.Items.Add(reader.GetValue(0))
                cmbcol.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch ex As Exception

        Finally
            reader.Close()

        End Try
    End Function
    ''' <summary>
    ''' Reloads the five lookup combo boxes from their tables in sorted order. Each reader is closed
    ''' before the next command runs, because the shared connection allows only one open reader.
    ''' Only Items is cleared; the autocomplete sources are not touched here.
    ''' </summary>
    Function loadAll() As Boolean
        cbQuality.Items.Clear()
        cbDesign.Items.Clear()
        cbSize.Items.Clear()
        cbColor.Items.Clear()
        cbShape.Items.Clear()

        Dim qry As String
        Dim cmd As MySqlCommand
        qry = "select quality from quality order by quality "
        cmd = New MySqlCommand(qry, con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader()
        While reader.Read
            cbQuality.Items.Add(reader.GetString(0))
        End While
        reader.Close()

        qry = "select design from design order by design "
        cmd = New MySqlCommand(qry, con)
        Dim reader1 As MySqlDataReader = cmd.ExecuteReader()
        While reader1.Read
            cbDesign.Items.Add(reader1.GetString(0))
        End While
        reader1.Close()

        qry = "select siz from siz order by siz "
        cmd = New MySqlCommand(qry, con)
        Dim reader2 As MySqlDataReader = cmd.ExecuteReader()
        While reader2.Read
            cbSize.Items.Add(reader2.GetString(0))
        End While
        reader2.Close()

        qry = "select color from color order by color "
        cmd = New MySqlCommand(qry, con)
        Dim reader3 As MySqlDataReader = cmd.ExecuteReader()
        While reader3.Read
            cbColor.Items.Add(reader3.GetString(0))
        End While
        reader3.Close()

        qry = "select shape from shape order by shape "
        cmd = New MySqlCommand(qry, con)
        Dim reader4 As MySqlDataReader = cmd.ExecuteReader()
        While reader4.Read
            cbShape.Items.Add(reader4.GetString(0))
        End While
        reader4.Close()

    End Function
    ''' <summary>
    ''' Saves one bale. It sets the shape (blank becomes "Rectangular"), the unit code and the
    ''' rejected flag, records any new collection combination and claims the bale number in
    ''' carpetno. It then appends a row to ListView1 and writes the stock row to rawstock or
    ''' finishedstock, depending on the radio buttons and the rejected prompt. A bale number already
    ''' in carpetno stops the save before the list row or any stock row is written.
    ''' </summary>
    Function saveData() As Boolean
        Dim datas As MySqlDataReader
        Dim qry As String
        Dim isExist As Boolean = False
        Dim code, coldata As String
        Dim carpetss As String
        Dim qty As Integer
        Dim exFeetMeter As String
        Dim dr As DialogResult
        If cbShape.Text = "" Then
            carpetss = "Rectangular"
        Else
            carpetss = cbShape.Text
        End If
        Dim rejected As String = "No"
        If rbFeet.Checked = True Then
            exFeetMeter = "F"
        ElseIf rbMeter.Checked = True Then
            exFeetMeter = "M"
        ElseIf rbyard.Checked = True Then
            exFeetMeter = "Y"
        ElseIf RadioButton2.Checked = True Then
            exFeetMeter = "I"
        ElseIf RadioButton1.Checked = True Then
            exFeetMeter = "P"
        End If
        If cbRejected.Checked = True Then
            rejected = "Yes"
        End If


        ' When a collection number is given, the code scans that collection's rows for one whose
        ' quality, design and color match the current fields; size and shape are not compared. If
        ' none matches, stf stays "0" and the current combination is added as a new row. For
        ' example, a collection holding only Q1/D1/Red gains a row for Q1/D1/Blue.
        If cmbcol.Text <> "" Then

            Dim coldat, colq, colde, colcs As String
            Dim stf As String
            stf = 0
            colq = 0
            colde = 0
            colcs = 0
            Dim comd As MySqlCommand
            Dim read As MySqlDataReader
            Dim cols As String
            coldat = "select quality,design,color from collection where collectionno=@collectionno"
            comd = New MySqlCommand(coldat, con)
            comd.Parameters.AddWithValue("@collectionno", cmbcol.Text)
            read = comd.ExecuteReader()
            While read.Read
                cols = read.GetString(0)
                coldata = read.GetString(1)
                code = read.GetString(2)
                colq = cbQuality.Text
                colde = cbDesign.Text
                colcs = cbColor.Text
                If cols = colq And coldata = colde And code = colcs Then
                    stf = 1
                    Exit While
                End If
            End While



            read.Close()

            If stf = 0 Then
                Try
                    Dim cobb As String
                    ' This positional insert relies on collection's columns running collectionno,
                    ' quality, design, size, color, shape, which is the order ComboBox1_KeyDown
                    ' reads back by index.
                    cobb = "insert into collection values(@collectionno, @quality, @design, @size, @color, @shape)"
                    Dim comms As MySqlCommand = New MySqlCommand(cobb, con)
                    comms.Parameters.AddWithValue("@collectionno", cmbcol.Text)
                    comms.Parameters.AddWithValue("@quality", cbQuality.Text)
                    comms.Parameters.AddWithValue("@design", cbDesign.Text)
                    comms.Parameters.AddWithValue("@size", cbSize.Text)
                    comms.Parameters.AddWithValue("@color", cbColor.Text)
                    comms.Parameters.AddWithValue("@shape", cbShape.Text)
                    comms.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            End If
        End If


        ' Existence is found through an exception. When no row matches, Read returns False and
        ' GetString throws, so the Catch leaves isExist False and the Finally closes the reader. A
        ' match sets isExist True.
        qry = "select carpetno from carpetno where carpetno=@carpetno"
        Try

            Dim cmd1 As MySqlCommand = New MySqlCommand(qry, con)
            cmd1.Parameters.AddWithValue("@carpetno", txtBaleNo.Text)
            datas = cmd1.ExecuteReader
            datas.Read()
            code = datas.GetString(0)
            isExist = True
        Catch ex As Exception
        Finally
            datas.Close()
        End Try

        If isExist = True Then
            MsgBox("Carpet No. " & txtBaleNo.Text & " is already exist in database." & vbCr & "Please enter new carpet no.", MsgBoxStyle.Critical, "Error")
            Exit Function
        Else
            ' The number is reserved in carpetno before the list row and the stock insert. If this
            ' insert fails, only a message is shown and the save continues.
            qty = 0
            Try
                Dim qrycp As String
                qrycp = "insert into carpetno values(@carpetno)"
                Dim cmdcp As MySqlCommand = New MySqlCommand(qrycp, con)
                cmdcp.Parameters.AddWithValue("@carpetno", txtBaleNo.Text)
                cmdcp.ExecuteNonQuery()
            Catch ex As Exception
                MsgBox("Error while saving carpet No.")
            End Try

        End If
        ' Adds the bale to ListView1 at index listCount with sub-items for order sheet, bale,
        ' quality, design, size, color, shape as typed, unit code and remarks. listCount then
        ' moves on so the next save targets the next row.
        ListView1.Items.Add(cbOrdNo.Text)
        ListView1.Items(listCount).SubItems.Add(txtBaleNo.Text)
        ListView1.Items(listCount).SubItems.Add(cbQuality.Text)
        ListView1.Items(listCount).SubItems.Add(cbDesign.Text)
        ListView1.Items(listCount).SubItems.Add(cbSize.Text)
        ListView1.Items(listCount).SubItems.Add(cbColor.Text)
        ListView1.Items(listCount).SubItems.Add(cbShape.Text)
        ListView1.Items(listCount).SubItems.Add(exFeetMeter)
        ListView1.Items(listCount).SubItems.Add(txtRemarks.Text)
        listCount = listCount + 1
        Dim rejFlag As Boolean = False
        ' The prompt appears only for a rejected bale whose target label is not "Raw Stock". On a
        ' form opened for raw stock, a rejected bale skips the prompt and goes through the main
        ' stock section below with rejected stored as "Yes".
        If cbRejected.Checked = True Then
            If tableNam <> "Raw Stock" Then
                dr = MsgBox("Rejected carpets are only stored in Raw Stock," & vbCr & " Do you want to store it in Raw Stock?", MsgBoxStyle.YesNo, "Save rejected in Raw Stock")
                rejFlag = True
            End If
        End If
        '--------------Rejected Flag section--------
        If rejFlag = True Then
            ' Answering Yes writes the bale to rawstock with named columns: instock '1', the unit
            ' in len, tno 0 and no date. On either answer the rejected box is cleared and the
            ' function returns, so the main stock inserts below never run for this bale.
            If dr = Windows.Forms.DialogResult.Yes Then
                qry = "insert into rawstock(osno,baleno,quality,design,siz,color,shape,instock,len,rejected,remarks,tno) values(@osno,@baleno,@quality,@design,@size,@color,@shape, '1', @unit,@rejected, @remarks,0)"
                Dim cmd As New MySqlCommand(qry, con)
                cmd.Parameters.AddWithValue("@osno", cbOrdNo.Text)
                cmd.Parameters.AddWithValue("@baleno", txtBaleNo.Text)
                cmd.Parameters.AddWithValue("@quality", cbQuality.Text)
                cmd.Parameters.AddWithValue("@design", cbDesign.Text)
                cmd.Parameters.AddWithValue("@size", cbSize.Text)
                cmd.Parameters.AddWithValue("@color", cbColor.Text)
                cmd.Parameters.AddWithValue("@shape", carpetss)
                cmd.Parameters.AddWithValue("@unit", If(exFeetMeter, ""))
                cmd.Parameters.AddWithValue("@rejected", rejected)
                cmd.Parameters.AddWithValue("@remarks", txtRemarks.Text)
                cmd.ExecuteNonQuery()
                MsgBox("Data Saved Successfully", MsgBoxStyle.Information, "Data Saved")
                clearBoxes()
            End If
            cbRejected.Checked = False
            Exit Function
        End If
        '------------------Main Stock-------------

        If rbRawStock.Checked = True Then
            ' This positional insert depends on rawstock's column order ending in the date and
            ' tno; the date is the picker's displayed text. The same values are then written to
            ' finishingstock inside a Try, so a failure there is silent and the rawstock row stays
            ' written.
            qry = "insert into rawstock values(@osno,@baleno,@quality,@design,@size,@color,@shape, '1', @unit,@rejected, @remarks,@date,0)"
            Dim cmd As New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", cbOrdNo.Text)
            cmd.Parameters.AddWithValue("@baleno", txtBaleNo.Text)
            cmd.Parameters.AddWithValue("@quality", cbQuality.Text)
            cmd.Parameters.AddWithValue("@design", cbDesign.Text)
            cmd.Parameters.AddWithValue("@size", cbSize.Text)
            cmd.Parameters.AddWithValue("@color", cbColor.Text)
            cmd.Parameters.AddWithValue("@shape", carpetss)
            cmd.Parameters.AddWithValue("@unit", If(exFeetMeter, ""))
            cmd.Parameters.AddWithValue("@rejected", rejected)
            cmd.Parameters.AddWithValue("@remarks", txtRemarks.Text)
            cmd.Parameters.AddWithValue("@date", DateTimePicker2.Text)
            cmd.ExecuteNonQuery()
            Try
                Dim qry1s As String
                qry1s = "insert into finishingstock values(@osno,@baleno,@quality,@design,@size,@color,@shape, '1', @unit,@rejected, @remarks,@date,0)"
                Dim cmd1 As MySqlCommand = New MySqlCommand(qry1s, con)
                cmd1.Parameters.AddWithValue("@osno", cbOrdNo.Text)
                cmd1.Parameters.AddWithValue("@baleno", txtBaleNo.Text)
                cmd1.Parameters.AddWithValue("@quality", cbQuality.Text)
                cmd1.Parameters.AddWithValue("@design", cbDesign.Text)
                cmd1.Parameters.AddWithValue("@size", cbSize.Text)
                cmd1.Parameters.AddWithValue("@color", cbColor.Text)
                cmd1.Parameters.AddWithValue("@shape", carpetss)
                cmd1.Parameters.AddWithValue("@unit", If(exFeetMeter, ""))
                cmd1.Parameters.AddWithValue("@rejected", rejected)
                cmd1.Parameters.AddWithValue("@remarks", txtRemarks.Text)
                cmd1.Parameters.AddWithValue("@date", DateTimePicker2.Text)
                cmd1.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            MsgBox("Data Saved Successfully", MsgBoxStyle.Information, "Data Saved")
            clearBoxes()
        End If

        ' This check is separate from the raw-stock one. If both raw and finished are ticked, both
        ' inserts run and the success message appears twice.
        If rbFinishedStock.Checked = True Then
            qry = "insert into finishedstock(osno,baleno,quality,design,siz,color,shape,instock,len,rejected,remarks,recdat,tno) values(@osno,@baleno,@quality,@design,@size,@color,@shape, '1', @unit,@rejected, @remarks,@date,0)"
            Dim cmd As New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@osno", cbOrdNo.Text)
            cmd.Parameters.AddWithValue("@baleno", txtBaleNo.Text)
            cmd.Parameters.AddWithValue("@quality", cbQuality.Text)
            cmd.Parameters.AddWithValue("@design", cbDesign.Text)
            cmd.Parameters.AddWithValue("@size", cbSize.Text)
            cmd.Parameters.AddWithValue("@color", cbColor.Text)
            cmd.Parameters.AddWithValue("@shape", carpetss)
            cmd.Parameters.AddWithValue("@unit", If(exFeetMeter, ""))
            cmd.Parameters.AddWithValue("@rejected", rejected)
            cmd.Parameters.AddWithValue("@remarks", txtRemarks.Text)
            cmd.Parameters.AddWithValue("@date", DateTimePicker2.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Data Saved Successfully", MsgBoxStyle.Information, "Data Saved")
            clearBoxes()

        End If
        txtRemarks.Text = ""

    End Function
    ''' <summary>
    ''' Maps the table name in EnterStockTable to the label kept in tableNam. Any other value leaves
    ''' tableNam unset, and saveData then treats the form as not raw stock.
    ''' </summary>
    Function displayName() As Boolean
        If EnterStockTable = "finishedstock" Then

            tableNam = "Finished Stock"
        ElseIf EnterStockTable = "rawstock" Then
            tableNam = "Raw Stock"
        ElseIf EnterStockTable = "tempstock" Then
            tableNam = "Temp Stock"
        End If

    End Function
    ''' <summary>
    ''' Only the remarks box is reset after a save. The order sheet, bale and product fields keep
    ''' their values for the next entry, and btnAddList_Click returns focus to the bale box.
    ''' </summary>
    Function clearBoxes() As Boolean
        txtRemarks.Text = ""
    End Function
    ''' <summary>
    ''' Enter moves on to shape and recomputes the area from the size text, using the unit chosen by
    ''' the radio buttons, then shows cAREA in lblArea. An error from the calculation is swallowed
    ''' and the label keeps its old text.
    ''' </summary>
    Private Sub cbSize_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbSize.KeyDown
        If e.KeyCode = Keys.Enter Then
            cbShape.Focus()
            Try
                If rbMeter.Checked = True Then
                    calculateArea(cbSize.Text, "Meter")
                ElseIf rbFeet.Checked = True Then
                    calculateArea(cbSize.Text, "Feet")
                ElseIf rbyard.Checked = True Then
                    calculateArea(cbSize.Text, "Yard")
                ElseIf RadioButton2.Checked = True Then
                    calculateArea(cbSize.Text, "Inch")
                ElseIf RadioButton1.Checked = True Then
                    calculateArea(cbSize.Text, "Piece")

                End If
                lblArea.Text = "Area : " & cAREA
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Stops the operator leaving the size box empty by warning and pulling focus back.
    ''' </summary>
    Private Sub cbSize_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbSize.LostFocus
        Try
            If cbSize.Text = "" Then
                MsgBox("Please Enter the Valid Size", MsgBoxStyle.Critical, "Error")
                cbSize.Focus()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Runs the same area recalculation as the Enter key when a size is picked from the list.
    ''' </summary>
    Private Sub cbSize_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbSize.SelectedIndexChanged
        Try
            If rbMeter.Checked = True Then
                calculateArea(cbSize.Text, "Meter")
            ElseIf rbFeet.Checked = True Then
                calculateArea(cbSize.Text, "Feet")
            ElseIf rbyard.Checked = True Then
                calculateArea(cbSize.Text, "Yard")
            ElseIf RadioButton2.Checked = True Then
                calculateArea(cbSize.Text, "Inch")
            ElseIf RadioButton1.Checked = True Then
                calculateArea(cbSize.Text, "Piece")
            End If
            lblArea.Text = "Area : " & cAREA
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The area is recalculated from the current size before mtr_fet_lodsz runs, because that
    ''' reload blanks cbSize.Text. The reload then offers only sizes whose first dimension is above
    ''' 28.
    ''' </summary>
    Private Sub rbMeter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMeter.Click
        Try
            calculateArea(cbSize.Text, "Meter")

            lblArea.Text = "Area : " & cAREA
            mtr_fet_lodsz()
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the size list for the chosen unit. Each size text is split at its last x or X,
    ''' since the loop does not stop early, and the part before it is compared with 28 as a number.
    ''' Feet and yard keep sizes of at most 28 and meter keeps larger ones, so "9x12" appears for
    ''' feet or yard and "250x300" for meter. With inch or piece selected, neither branch adds
    ''' anything and the list stays empty.
    ''' </summary>
    Function mtr_fet_lodsz() As Object
        cbSize.Items.Clear()
        cbSize.Text = ""

        Dim qry As String
        Dim cmd As MySqlCommand
        qry = "select distinct(siz) from siz order by siz "
        cmd = New MySqlCommand(qry, con)
        Dim reader As MySqlDataReader = cmd.ExecuteReader()
        Dim dres As String
        Dim w As Integer
        Dim pl, pw As String

        Try
        While reader.Read
            w = 0
            pl = reader.GetString(0)

            For w = 1 To pl.Length
                If Mid(pl, w, 1) = "x" Or Mid(pl, w, 1) = "X" Then
                    dres = Mid(pl, 1, w - 1)
                    pw = Mid(pl, w + 1)
                End If

            Next

            If rbFeet.Checked = True Or rbyard.Checked = True Then

                If dres <= 28 Then
                    cbSize.Items.Add(pl)
                    cbSize.AutoCompleteCustomSource.Add(pl)
                End If

            End If

            If rbMeter.Checked = True Then
                If dres > 28 Then
                    cbSize.Items.Add(pl)
                    cbSize.AutoCompleteCustomSource.Add(pl)

                End If
            End If
        End While
        Finally
        reader.Close()
        End Try

    End Function
    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    ''' <summary>
    ''' Works like the meter handler: the area first, then the size list reloaded with the feet
    ''' limit.
    ''' </summary>
    Private Sub rbFeet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFeet.Click
        Try
            calculateArea(cbSize.Text, "Feet")
            lblArea.Text = "Area : " & cAREA
            mtr_fet_lodsz()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ListView1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.Click

    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Clicking the collection box copies the ListView2 row at indxx into the quality, design,
    ''' size, color and shape boxes. When the popup has no such row, the index error is swallowed
    ''' and the fields stay as they were.
    ''' </summary>
    Private Sub ComboBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcol.Click
        Try
            cbQuality.Text = ListView2.Items(indxx).Text
            cbDesign.Text = ListView2.Items(indxx).SubItems(1).Text
            cbSize.Text = ListView2.Items(indxx).SubItems(2).Text
            cbColor.Text = ListView2.Items(indxx).SubItems(3).Text
            cbShape.Text = ListView2.Items(indxx).SubItems(4).Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enter on an empty collection box skips ahead to quality. Otherwise every row of that
    ''' collection is loaded into the ListView2 popup, filtered by the same size rule as
    ''' mtr_fet_lodsz, and the popup is shown with focus so the operator can pick a row.
    ''' </summary>
    Private Sub ComboBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcol.KeyDown
        If e.KeyCode = Keys.Enter Then
            If cmbcol.Text = Nothing Then
                cbQuality.Focus()
            Else
                ListView2.Items.Clear()
                Dim qry As String
                qry = "select * from collection where collectionno=@collectionno order by collectionno,quality,design "
                Dim cmd As New MySqlCommand(qry, con)
                cmd.Parameters.AddWithValue("@collectionno", cmbcol.Text)
                Dim reader As MySqlDataReader = cmd.ExecuteReader()
                Dim dres, qualitis As String
                Dim w, strs As Integer
                Try
                    strs = 0



                    While reader.Read
                        dres = 0
                        w = 0
                        ' Column 3 holds the size, not the quality, following the collectionno,
                        ' quality, design, size, color, shape order used when rows are inserted;
                        ' columns 1 to 5 fill the popup as quality, design, size, color, shape.
                        ' Rows with a blank size are always listed.
                        qualitis = reader.GetString(3)
                        If qualitis = Nothing Or qualitis = "" Then
                            ListView2.Items.Add(reader.GetString(1))
                            ListView2.Items(strs).SubItems.Add(reader.GetString(2))
                            ListView2.Items(strs).SubItems.Add(reader.GetString(3))
                            ListView2.Items(strs).SubItems.Add(reader.GetString(4))
                            ListView2.Items(strs).SubItems.Add(reader.GetString(5))
                            strs = strs + 1
                        Else
                            For w = 1 To qualitis.Length
                                If Mid(qualitis, w, 1) = "x" Or Mid(qualitis, w, 1) = "X" Then
                                    dres = Mid(qualitis, 1, w - 1)
                                End If
                            Next

                            ' Feet and yard keep sizes whose part before the last x is at most 28;
                            ' every other unit, inch and piece included, keeps sizes above 28.
                            ' strs tracks the index of the row just added so that its sub-items go
                            ' to the right item.
                            If rbyard.Checked = True Or rbFeet.Checked = True Then
                                If dres <= 28 Then
                                    ListView2.Items.Add(reader.GetString(1))
                                    ListView2.Items(strs).SubItems.Add(reader.GetString(2))
                                    ListView2.Items(strs).SubItems.Add(reader.GetString(3))
                                    ListView2.Items(strs).SubItems.Add(reader.GetString(4))
                                    ListView2.Items(strs).SubItems.Add(reader.GetString(5))
                                    strs = strs + 1
                                End If
                            Else
                                If dres > 28 Then
                                    ListView2.Items.Add(reader.GetString(1))
                                    ListView2.Items(strs).SubItems.Add(reader.GetString(2))
                                    ListView2.Items(strs).SubItems.Add(reader.GetString(3))
                                    ListView2.Items(strs).SubItems.Add(reader.GetString(4))
                                    ListView2.Items(strs).SubItems.Add(reader.GetString(5))
                                    strs = strs + 1
                                End If
                            End If


                        End If

                    End While
                    ' HasRows being False means the collection number is unknown, so the box is
                    ' cleared. A collection whose rows were all filtered out still has rows and
                    ' shows an empty popup.
                    If reader.HasRows = False Then
                        MsgBox("Collection No.'" & cmbcol.Text & "' does not exist.", MsgBoxStyle.Exclamation, "Not Exist")
                        cmbcol.Text = ""
                        reader.Close()
                        Exit Sub
                    End If
                    reader.Close()
                    ListView2.Visible = True
                    ListView2.Focus()
                Catch ex As Exception
                    MsgBox("Collection No.'" & cmbcol.Text & "' does not exist.", MsgBoxStyle.Exclamation, "Not Exist")
                    cmbcol.Text = ""
                    btnAddList.Focus()
                Finally
                    reader.Close()
                End Try
            End If
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbcol.SelectedIndexChanged

    End Sub
    ''' <summary>
    ''' Copies the popup row at indxx into the entry fields without closing the popup, relying on
    ''' SelectedIndexChanged having already updated indxx.
    ''' </summary>
    Private Sub ListView2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.Click
        Try
            cbQuality.Text = ListView2.Items(indxx).Text
            cbDesign.Text = ListView2.Items(indxx).SubItems(1).Text
            cbSize.Text = ListView2.Items(indxx).SubItems(2).Text
            cbColor.Text = ListView2.Items(indxx).SubItems(3).Text
            cbShape.Text = ListView2.Items(indxx).SubItems(4).Text
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Double-click closes the popup and moves to size; the Click raised first has already copied
    ''' the row.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ListView2.Visible = False
        cbSize.Focus()
    End Sub

    ''' <summary>
    ''' Escape closes the popup without copying. Enter copies the row at indxx, closes the popup and
    ''' moves on to size, since quality, design and color are now filled.
    ''' </summary>
    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyCode = Keys.Escape Then
            ListView2.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            Try
                cbQuality.Text = ListView2.Items(indxx).Text
                cbDesign.Text = ListView2.Items(indxx).SubItems(1).Text
                cbSize.Text = ListView2.Items(indxx).SubItems(2).Text
                cbColor.Text = ListView2.Items(indxx).SubItems(3).Text
                cbShape.Text = ListView2.Items(indxx).SubItems(4).Text
            Catch ex As Exception

            End Try
            ListView2.Visible = False
            cbSize.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Leaving the popup in any way hides it.
    ''' </summary>
    Private Sub ListView2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.LostFocus
        ListView2.Visible = False
    End Sub

    ''' <summary>
    ''' With several rows selected, the loop leaves indxx at the last selected index. When the
    ''' selection is cleared the loop does nothing, so indxx keeps its previous value.
    ''' </summary>
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged

        insxx = ListView2.SelectedIndices()
        For Each index As Object In insxx
            indxx = index
        Next

    End Sub

    ''' <summary>
    ''' Enter on the bale box moves to the collection box, which starts the Enter chain through
    ''' quality, design, color, size, shape and remarks to the Add button.
    ''' </summary>
    Private Sub txtBaleNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBaleNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbcol.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Normalizes the bale number before saving, so " ab12 " becomes "AB12". The carpetno lookup
    ''' therefore compares the trimmed upper-case form, and an entry of only blanks fails
    ''' check_first.
    ''' </summary>
    Private Sub txtBaleNo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBaleNo.Leave
        Try
            txtBaleNo.Text = Trim(txtBaleNo.Text).ToUpper
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtBaleNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBaleNo.TextChanged

    End Sub

    Private Sub cbQuality_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbQuality.KeyDown
        If e.KeyCode = Keys.Enter Then
            cbDesign.Focus()
        End If
    End Sub

    Private Sub cbQuality_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbQuality.SelectedIndexChanged

    End Sub

    Private Sub cbDesign_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbDesign.KeyDown
        If e.KeyCode = Keys.Enter Then
            cbColor.Focus()
        End If
    End Sub

    Private Sub cbDesign_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDesign.SelectedIndexChanged

    End Sub

    Private Sub cbColor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbColor.KeyDown
        If e.KeyCode = Keys.Enter Then
            cbSize.Focus()
        End If
    End Sub

    Private Sub cbColor_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbColor.SelectedIndexChanged

    End Sub

    Private Sub cbShape_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbShape.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtRemarks.Focus()
        End If
    End Sub

    Private Sub cbShape_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbShape.SelectedIndexChanged

    End Sub

    Private Sub txtRemarks_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtRemarks.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnAddList.Focus()
        End If
    End Sub

    Private Sub txtRemarks_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRemarks.TextChanged

    End Sub

    ''' <summary>
    ''' The order-sheet box also jumps to the collection box on Enter.
    ''' </summary>
    Private Sub cbOrdNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cbOrdNo.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbcol.Focus()
        End If
    End Sub

    Private Sub cbOrdNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbOrdNo.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' Despite its name, this handles the yard button. It only reloads the size list; unlike the
    ''' feet and meter handlers, it does not recompute the area label.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbyard.Click
        mtr_fet_lodsz()
    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbyard.CheckedChanged

    End Sub

    Private Sub rbFeet_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbFeet.CheckedChanged

    End Sub

    Private Sub rbMeter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbMeter.CheckedChanged

    End Sub
End Class
