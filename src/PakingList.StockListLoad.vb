' Fills the stock ListView and the carpet-number combo from MySQL stock tables, choosing a query
' from the radio buttons and the four filter combos, and copies a double-clicked stock row into
' the packing entry fields. It also lists saved packing lists and their packing info for
' reloading, fills the quality, design, color and size combos, and moves between tabs. Every query
' runs on the shared con connection, and each reader is closed before the next command runs,
' because a MySqlConnection allows only one open reader at a time. The form-level fields indexes,
' packingno and tablename are shared with the rest of the class.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one SELECT over ten stock columns, runs it, and rebuilds both stocks and txtcarpetno
    ''' from the result. Quality-wise filtering always reads finishedstock. The Finished/Raw radios
    ''' read tablename. Any other choice filters finishedstock by the order number in
    ''' cmbSelectedOrderNo. Every query also requires instock=1.
    ''' </summary>
    Public Function load_data()
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim str As String
        If RadioButton7.Checked Then ' when user selected Quality wise
            Try
                ' ComboBox4 holds quality, ComboBox3 design, ComboBox2 color and ComboBox1 size,
                ' matching how Load_pckqlt_dsgn fills them. The branches cover all fifteen ways of
                ' filling at least one combo, with one equality test per filled combo. For
                ' example, quality and size filled with design and color blank picks
                ' "quality=@quality and siz=@siz". Only the case where all four are blank reaches
                ' the Else.
                If ComboBox4.Text <> "" And ComboBox3.Text <> "" And ComboBox2.Text <> "" And ComboBox1.Text <> "" Then

                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design and color=@color and siz=@siz and instock=1"
                ElseIf ComboBox4.Text <> "" And ComboBox3.Text <> "" And ComboBox2.Text <> "" And ComboBox1.Text = "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design and color=@color and instock=1"
                ElseIf ComboBox4.Text <> "" And ComboBox3.Text <> "" And ComboBox2.Text = "" And ComboBox1.Text = "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design  and instock=1"
                ElseIf ComboBox4.Text <> "" And ComboBox3.Text = "" And ComboBox2.Text = "" And ComboBox1.Text = "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and instock=1"
                ElseIf ComboBox4.Text <> "" And ComboBox3.Text = "" And ComboBox2.Text <> "" And ComboBox1.Text = "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and color=@color and instock=1"
                ElseIf ComboBox4.Text = "" And ComboBox3.Text <> "" And ComboBox2.Text <> "" And ComboBox1.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where design=@design and color=@color and siz=@siz and instock=1"
                ElseIf ComboBox4.Text = "" And ComboBox3.Text = "" And ComboBox2.Text <> "" And ComboBox1.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where color=@color and siz=@siz and instock=1"
                ElseIf ComboBox4.Text = "" And ComboBox3.Text <> "" And ComboBox2.Text <> "" And ComboBox1.Text = "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where design=@design and color=@color and instock=1"
                ElseIf ComboBox4.Text = "" And ComboBox3.Text <> "" And ComboBox2.Text = "" And ComboBox1.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where design=@design and siz=@siz and instock=1"
                ElseIf ComboBox4.Text <> "" And ComboBox3.Text = "" And ComboBox2.Text <> "" And ComboBox1.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and color=@color and siz=@siz and instock=1"
                ElseIf ComboBox4.Text <> "" And ComboBox3.Text <> "" And ComboBox2.Text = "" And ComboBox1.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design and siz=@siz and instock=1"
                ElseIf ComboBox4.Text <> "" And ComboBox3.Text = "" And ComboBox2.Text = "" And ComboBox1.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and siz=@siz and instock=1"
                ElseIf ComboBox4.Text = "" And ComboBox3.Text = "" And ComboBox2.Text = "" And ComboBox1.Text <> "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where  siz=@siz and instock=1"
                ElseIf ComboBox4.Text = "" And ComboBox3.Text = "" And ComboBox2.Text <> "" And ComboBox1.Text = "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where color=@color and instock=1"
                ElseIf ComboBox4.Text = "" And ComboBox3.Text <> "" And ComboBox2.Text = "" And ComboBox1.Text = "" Then
                    str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where design=@design and instock=1"
                Else
                    ' Leaves before any query runs, so stocks and txtcarpetno keep their current
                    ' contents.
                    MsgBox("Please Select Quality,Design,Color,Size or Only Quality or Only Design or Only Color or Only Size ")
                    Exit Function
                End If
            Catch ex As Exception
                MsgBox("Please Select Quality,Design,Color,Size or Only Quality or Only Design or Only Color or Only Size ")
            End Try

        ElseIf rdFinishedStock.Checked Or rbnRawStock.Checked Then
            ' tablename is set by the Finished/Raw Stock radio that was just checked.
            str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from " & tablename & " where instock=1"
        Else

            ' Stock Group Corrected
            str = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where osno=@osno and instock=1"
        End If

        ' Only the Items are cleared. The AutoCompleteCustomSource filled below is not cleared, so
        ' suggestions from earlier loads stay.
        txtcarpetno.Items.Clear()
        cmd = New MySqlCommand(str, con)
        ' All five parameters are bound on every call, whichever query text was chosen. Each query
        ' names only the parameters it filters on.
        cmd.Parameters.AddWithValue("@quality", ComboBox4.Text)
        cmd.Parameters.AddWithValue("@design", ComboBox3.Text)
        cmd.Parameters.AddWithValue("@color", ComboBox2.Text)
        cmd.Parameters.AddWithValue("@siz", ComboBox1.Text)
        cmd.Parameters.AddWithValue("@osno", cmbSelectedOrderNo.Text)
        reader = cmd.ExecuteReader()
        Try
            ' When no rows come back, stocks keeps the rows from the previous load, while
            ' txtcarpetno has already been emptied above.
            If reader.HasRows Then
                stocks.Items.Clear()
                ' stocks is cleared just before, so i always equals the index of the item just
                ' added. The third row read, for example, is Items(2).
                Dim i As Integer = 0
                While reader.Read
                    ' Columns are read as strings. A NULL in any of the ten columns throws, the
                    ' Catch reports it and ends filling at that row, and earlier rows stay.
                    txtcarpetno.Items.Add(reader.GetString(0))
                    txtcarpetno.AutoCompleteCustomSource.Add(reader.GetString(0))
                    stocks.Items.Add(reader.GetString(0))
                    ' SubItems(0) is the item text baleno, so columns 1 to 9 land at SubItems 1 to
                    ' 9. These positions are what stocks_DoubleClick reads back: 6 is osno, 7 is
                    ' len, 8 is shape, 9 is tno.
                    stocks.Items(i).SubItems.Add(reader.GetString(1))
                    stocks.Items(i).SubItems.Add(reader.GetString(2))
                    stocks.Items(i).SubItems.Add(reader.GetString(3))
                    stocks.Items(i).SubItems.Add(reader.GetString(4))
                    stocks.Items(i).SubItems.Add(reader.GetString(5))
                    stocks.Items(i).SubItems.Add(reader.GetString(6))
                    stocks.Items(i).SubItems.Add(reader.GetString(7))
                    stocks.Items(i).SubItems.Add(reader.GetString(8))
                    stocks.Items(i).SubItems.Add(reader.GetString(9))

                    i = i + 1
                End While
                reader.Close()
            Else
                MsgBox("Stock is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
            End If
        Catch er As Exception
            MsgBox("Error While Loading Stock: " & er.Message, MsgBoxStyle.Exclamation, "Error!")
        Finally
            reader.Close()
        End Try
        ' Runs after rows were loaded, after none were found, and after a read error part way
        ' through, but not after the empty-filter exit above.
        loadCarpetNoFromList()
    End Function

    ''' <summary>
    ''' Keeps the order-number combo enabled only while this radio is checked, and reloads its list
    ''' each time the radio becomes checked.
    ''' </summary>
    Private Sub rbnSelectedOrderNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnSelectedOrderNo.CheckedChanged
        cmbSelectedOrderNo.Enabled = rbnSelectedOrderNo.Checked
        If rbnSelectedOrderNo.Checked Then LoadOrderNo()
    End Sub

    ''' <summary>
    ''' Fills cmbSelectedOrderNo with the distinct order numbers that still have in-stock finished
    ''' rows. Returns True when at least one was found, and False on an empty result or a read
    ''' error.
    ''' </summary>
    Public Function LoadOrderNo() As Boolean
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim str As String
        ' Stock Group Corrected
        str = "select distinct(osno) from finishedstock where instock=1"
        cmd = New MySqlCommand(str, con)
        reader = cmd.ExecuteReader()
        Try
            If reader.HasRows Then
                ' The list is cleared only when rows exist. On an empty result the previous order
                ' numbers stay selectable.
                cmbSelectedOrderNo.Items.Clear()
                While reader.Read
                    cmbSelectedOrderNo.Items.Add(reader.GetString(0))
                End While
                reader.Close()
                ' The Finally block still runs after this Return and closes the reader again.
                Return True
            Else
                MsgBox("Stock is not available!", MsgBoxStyle.Exclamation, "Empty Stock!")
                Return False
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Return False
        Finally
            reader.Close()
        End Try
    End Function

    Private Sub rbnWithoutStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnWithoutStock.CheckedChanged
        ' Without stock the carpet is typed in, so no stock rows are offered.
        If rbnWithoutStock.Checked Then stocks.Items.Clear()
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Steps one tab back from the current one.
        TabControl1.SelectTab(TabControl1.SelectedIndex - 1)
    End Sub

    Private Sub PackingList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PackingList.SelectedIndexChanged
        ' Stores the selection in the form-level indexes field. stocks_DoubleClick also overwrites
        ' this field.
        indexes = PackingList.SelectedIndices
        For Each index In indexes
        Next

    End Sub

    ''' <summary>
    ''' Copies each selected stock row into the entry fields using the sub-item positions set by
    ''' load_data. With several rows selected, each one overwrites the fields in turn, so the last
    ''' row in the selection wins.
    ''' </summary>
    Private Sub stocks_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stocks.DoubleClick
        indexes = stocks.SelectedIndices

        For Each indexForStockList In indexes
            If stocks.Items(indexForStockList).Selected = True Then
                txtcarpetno.Text = stocks.Items(indexForStockList).SubItems(0).Text
                txtquality.Text = stocks.Items(indexForStockList).SubItems(1).Text
                txtdesign.Text = stocks.Items(indexForStockList).SubItems(2).Text
                txtcolor.Text = stocks.Items(indexForStockList).SubItems(3).Text
                txtsize.Text = stocks.Items(indexForStockList).SubItems(4).Text
                txtshape.Text = stocks.Items(indexForStockList).SubItems(8).Text
                ' Weights are reset to 0 and carton count and quantity to 1 for each newly picked
                ' carpet. These Double and Integer values become text through implicit conversion.
                txtGrWt.Text = 0.0
                txtWt.Text = 0.0
                txtOrderNo.Text = stocks.Items(indexForStockList).SubItems(6).Text
                ' This is Added for Add All to change Order No
                Txtchgordr.Text = stocks.Items(indexForStockList).SubItems(6).Text
                ' End
                labelNoOfCarton.Text = 1
                LabelQuantity.Text = 1
                labLengthType.Text = stocks.Items(indexForStockList).SubItems(7).Text
                Labeltno.Text = stocks.Items(indexForStockList).SubItems(9).Text ' For Trunck No if We select from Stock Group
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fires together with the DoubleClick handler on a mouse double-click. Selected rows turn pink
    ''' and every other row is reset, so only the current selection stays marked.
    ''' </summary>
    Private Sub stocks_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles stocks.MouseDoubleClick
        For l As Integer = 0 To stocks.Items.Count - 1
            If stocks.Items(l).Selected = True Then
                stocks.Items(l).BackColor = Color.Pink
            Else
                stocks.Items(l).BackColor = Color.Transparent
            End If
        Next
    End Sub

    Private Sub stocks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles stocks.SelectedIndexChanged

    End Sub

    Private Sub btnNextPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextPacking.Click
        TabControl1.SelectTab(TabControl1.SelectedIndex + 1)
    End Sub

    Private Sub btnPrevPacking_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrevPacking.Click
        ' Returns straight to the first tab rather than one step back.
        TabControl1.SelectTab(0)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        TabControl1.SelectTab(TabControl1.SelectedIndex + 1)
    End Sub
    ''' <summary>
    ''' Loads the shipping and buyer fields for the packing list named in cmbPackingInfo. If several
    ''' PackingInfo rows share that number, the fields end with the last row's values.
    ''' </summary>
    Private Sub cmbPackingInfo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPackingInfo.SelectedIndexChanged
        Dim str As String = "select * from PackingInfo where PackingListNo=@PackingListNo"
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Try
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@PackingListNo", cmbPackingInfo.Text)
            reader = cmd.ExecuteReader()

            If reader.HasRows Then
                While reader.Read
                    ' Fields are read by position from select *, so columns 1 to 18 of PackingInfo
                    ' must stay in this order. Column 0 is not read.
                    cmbBuyerCode.Text = reader.GetString(1)
                    txtExporter.Text = reader.GetString(2)
                    txtBuyerIfOther.Text = reader.GetString(3)
                    txtConsignee.Text = reader.GetString(4)
                    txtExporterRef.Text = reader.GetString(5)
                    txtNotifyAddress.Text = reader.GetString(6)
                    txtPreCarriageBy.Text = reader.GetString(7)
                    txtPlaceOfReceipt.Text = reader.GetString(8)
                    txtCountryOfOrgin.Text = reader.GetString(9)
                    txtCountryOfFinal.Text = reader.GetString(10)
                    txtvesselfilghtno.Text = reader.GetString(11)
                    txtportofloading.Text = reader.GetString(12)
                    txtportofdischarge.Text = reader.GetString(13)
                    txtfinaldestination.Text = reader.GetString(14)
                    txtTermOfPayment.Text = reader.GetString(15)
                    txtMarksNo.Text = reader.GetString(16)
                    txtKindsOfPackage.Text = reader.GetString(17)
                    txtDescriptionOfGoods.Text = reader.GetString(18)
                End While
                reader.Close()
            Else
                MsgBox("Buyer Detail is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
            End If
        Catch er As Exception
            MsgBox(er.Message, MsgBoxStyle.Exclamation, "Error")
        Finally
            ' reader stays Nothing if the command fails before ExecuteReader returns, so it is
            ' closed only when it was opened.
            If reader IsNot Nothing Then reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the reload panel and lists every packing list with its order sheet number. The list is
    ''' cleared first, so repeated clicks do not duplicate entries.
    ''' </summary>
    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        Panel13.Visible = True
        Dim str As String
        str = "select PackingListNo,OrderSheetNo from PackingGeneral"
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        Dim ino As Integer
        LoadPacking.Items.Clear()
        cmd = New MySqlCommand(str, con)
        reader = cmd.ExecuteReader()
        Try
            If reader.HasRows Then
                While reader.Read
                    ' Taking the count before Add gives the index of the item about to be added.
                    ' With two items already listed, for example, the new row is Items(2).
                    ino = LoadPacking.Items.Count
                    LoadPacking.Items.Add(reader.GetString(0))
                    LoadPacking.Items(ino).SubItems.Add(reader.GetString(1))

                End While
                reader.Close()
            End If
        Catch er As Exception
        Finally
            reader.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Runs four distinct-value queries on finishedstock, sorted, and adds each value to both the
    ''' entry combo and the matching filter combo. Nothing is cleared first, so calling it again
    ''' adds every value a second time.
    ''' </summary>
    Public Function Load_pckqlt_dsgn()
        ' Pakages Taking Codes Here
        Dim str As String
        str = "select distinct(quality) from finishedstock order by quality "
        Dim cmd As MySqlCommand
        Dim reader As MySqlDataReader
        cmd = New MySqlCommand(str, con)
        reader = cmd.ExecuteReader()
        Try
            While reader.Read
                txtquality.Items.Add(reader.GetString(0))
                txtquality.AutoCompleteCustomSource.Add(reader.GetString(0))
                ComboBox4.Items.Add(reader.GetString(0))
                ComboBox4.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()
        Catch er As Exception
        Finally
            reader.Close()
        End Try

        ' Each reader is closed before the next ExecuteReader on con, because the connection
        ' cannot run a new command while a reader is open.
        Dim str1 As String
        str1 = "select distinct(design) from finishedstock order by design"
        Dim cmd1 As MySqlCommand
        Dim reader1 As MySqlDataReader
        cmd1 = New MySqlCommand(str1, con)
        reader1 = cmd1.ExecuteReader()
        Try
            While reader1.Read
                txtdesign.Items.Add(reader1.GetString(0))
                txtdesign.AutoCompleteCustomSource.Add(reader1.GetString(0))
                ComboBox3.Items.Add(reader1.GetString(0))
                ComboBox3.AutoCompleteCustomSource.Add(reader1.GetString(0))
            End While
            reader1.Close()
        Catch er As Exception
        Finally
            reader1.Close()
        End Try

        Dim str2 As String
        str2 = "select distinct(color) from finishedstock order by color"
        Dim cmd2 As MySqlCommand
        Dim reader2 As MySqlDataReader
        cmd2 = New MySqlCommand(str2, con)
        reader2 = cmd2.ExecuteReader()
        Try
            While reader2.Read
                txtcolor.Items.Add(reader2.GetString(0))
                txtcolor.AutoCompleteCustomSource.Add(reader2.GetString(0))
                ComboBox2.Items.Add(reader2.GetString(0))
                ComboBox2.AutoCompleteCustomSource.Add(reader2.GetString(0))
            End While
            reader2.Close()
        Catch er As Exception
        Finally
            reader2.Close()
        End Try

        Dim str3 As String
        str3 = "select distinct(siz) from finishedstock order by siz"
        Dim cmd3 As MySqlCommand
        Dim reader3 As MySqlDataReader
        cmd3 = New MySqlCommand(str3, con)
        reader3 = cmd3.ExecuteReader()
        Try
            While reader3.Read
                txtsize.Items.Add(reader3.GetString(0))
                txtsize.AutoCompleteCustomSource.Add(reader3.GetString(0))
                ComboBox1.Items.Add(reader3.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(reader3.GetString(0))
            End While
            reader3.Close()
        Catch er As Exception
        Finally
            reader3.Close()
        End Try

    End Function
    ''' <summary>
    ''' Pressing Enter starts the background load and hides the panel. The selection handler has
    ''' already run by then, setting packingno and the buyer code.
    ''' </summary>
    Private Sub LoadPacking_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles LoadPacking.KeyDown
        If e.KeyCode = Keys.Return Then
            BackgroundWorker1.RunWorkerAsync()
            Panel13.Visible = False
        End If
    End Sub

    Private Sub LoadPacking_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LoadPacking.MouseDoubleClick
        BackgroundWorker1.RunWorkerAsync()
        Panel13.Visible = False
        ' Only the double-click path relabels Button4 to "Update". The Enter path leaves its text
        ' unchanged.
        Button4.Text = "Update"
    End Sub

    ''' <summary>
    ''' Records the chosen packing list number and loads the buyer code saved for it.
    ''' </summary>
    Private Sub LoadPacking_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LoadPacking.SelectedIndexChanged
        Dim indexes As ListView.SelectedIndexCollection
        Dim index As Integer
        indexes = LoadPacking.SelectedIndices
        ' With several items selected, the last one sets packingno. When the selection becomes
        ' empty, the loop does nothing and the query below reruns with the previous packingno.
        For Each index In indexes
            packingno = LoadPacking.Items(index).Text
        Next
        ' New Buyer Code Allocated 
        Dim str As String
        Dim reader As MySqlDataReader

        Try
            str = "select  distinct(BuyerCode) from packinginfo where " & _
                   "packinglistno =@packinglistno"
            Dim cmd As MySqlCommand
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@packinglistno", packingno)
            reader = cmd.ExecuteReader
            ' The code is set only after the reader is closed: setting it can select the buyer in
            ' the list, which loads the template on the same connection.
            Dim bcode As String = ""
            While reader.Read
                bcode = reader.GetString(0)
            End While
            reader.Close()
            cmbBuyerCode.Text = bcode
            ' When no PackingInfo row matched, bcode stays "", which clears cmbBuyerCode and skips
            ' loading the buyer data.
            If cmbBuyerCode.Text <> "" Then
                lod_buyer_data()
            End If
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
        End Try
        ' New Buyer Code Allocated 
    End Sub

End Class
