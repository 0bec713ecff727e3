' Moves carpet stock rows from the database into a packing list on the form, then writes the
' packing list to the database and updates stock flags. load_data2 fills the stocks ListView;
' Enter in the carpet box or fill_qlty copies a stock row into the entry fields; LoadInPackingList
' appends those fields as a row of PackingList. updatePackingDetailData and savePackingDetailData
' read PackingList back by fixed column positions, so every writer and reader of that ListView
' must keep the same column order. The tablename field, set by tableSelection and the stock radio
' buttons, decides whether removeFinisheStockUpdate touches finishedstock. All commands share the
' form's con connection, which must already be open.
Imports MySql.Data.MySqlClient
Imports MySql.Data
Imports Microsoft.Office.Interop
Imports TORVAVIK.Num2Alpha
Imports TORVAVIK.components
Imports TORVAVIK.dbBR
Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies row indexForStockList of stocks into the entry fields, using load_data2's column
    ''' order: 0 baleno, 1 quality, 2 design, 3 color, 4 siz, 6 osno, 8 shape, 9 tno. Weights reset
    ''' to 0, carton and quantity to 1, and the order number fills both order boxes.
    ''' </summary>
    Function fill_qlty(ByVal indexForStockList As Integer)

        ' Defaults to "F" when neither the meter nor the pieces button is checked.
        Dim lengnthType As String = ""
        If rbMeter.Checked = True Then

            lengnthType = "M"
        ElseIf rbpcs.Checked = True Then

            lengnthType = "P"

        Else
            lengnthType = "F"
        End If

        txtcarpetno.Text = stocks.Items(indexForStockList).SubItems(0).Text
        txtquality.Text = stocks.Items(indexForStockList).SubItems(1).Text
        txtdesign.Text = stocks.Items(indexForStockList).SubItems(2).Text
        txtcolor.Text = stocks.Items(indexForStockList).SubItems(3).Text
        txtsize.Text = stocks.Items(indexForStockList).SubItems(4).Text
        txtshape.Text = stocks.Items(indexForStockList).SubItems(8).Text

        txtGrWt.Text = 0.0
        txtWt.Text = 0.0
        txtOrderNo.Text = stocks.Items(indexForStockList).SubItems(6).Text
        Txtchgordr.Text = stocks.Items(indexForStockList).SubItems(6).Text
        labelNoOfCarton.Text = 1
        LabelQuantity.Text = 1
        labLengthType.Text = lengnthType
        Labeltno.Text = stocks.Items(indexForStockList).SubItems(9).Text
    End Function

    Function LoadInPackingList() As Boolean
        ' Here "F" comes only from the feet button, and anything else that is not pieces becomes
        ' "M".
        Dim lengnthType As String = ""
        If rbFeet.Checked = True Then

            lengnthType = "F"
        ElseIf rbpcs.Checked = True Then

            lengnthType = "P"

        Else
            lengnthType = "M"
        End If

        ' Captures the new row's index before Add, so the SubItems calls below extend that row.
        ' Resulting columns: 0 bale no, 1–4 quality/design/color/size, 5 carpet no, 6 length type,
        ' 7 cartons, 8 shape, 9 changed order, 10 gross wt, 11 wt, 12 rate, 13 order no, 14 stock
        ' length or "0", 15 tno.
        Dim i = PackingList.Items.Count
        PackingList.Items.Add(txtBaleNo.Text)
        PackingList.Items(i).SubItems.Add(txtquality.Text)
        PackingList.Items(i).SubItems.Add(txtdesign.Text)
        PackingList.Items(i).SubItems.Add(txtcolor.Text)
        PackingList.Items(i).SubItems.Add(txtsize.Text)
        PackingList.Items(i).SubItems.Add(txtcarpetno.Text)
        PackingList.Items(i).SubItems.Add(lengnthType)
        PackingList.Items(i).SubItems.Add(labelNoOfCarton.Text)
        PackingList.Items(i).SubItems.Add(txtshape.Text)
        PackingList.Items(i).SubItems.Add(Txtchgordr.Text)
        PackingList.Items(i).SubItems.Add(txtGrWt.Text)
        PackingList.Items(i).SubItems.Add(txtWt.Text)
        PackingList.Items(i).SubItems.Add(txtRate.Text)
        PackingList.Items(i).SubItems.Add(txtOrderNo.Text)
        ' Column 14 is "0" when the row was entered without stock. Otherwise it takes the length
        ' type copied from the stock row.
        If rbnWithoutStock.Checked = True Then
            PackingList.Items(i).SubItems.Add("0")
        Else
            PackingList.Items(i).SubItems.Add(labLengthType.Text)
        End If
        PackingList.Items(i).SubItems.Add(Labeltno.Text)

        ' Both running totals grow by the carton count, converted implicitly from text. A
        ' non-numeric label throws here, after the row has already been added.
        totalpcs = totalpcs + labelNoOfCarton.Text
        totalCartons = totalCartons + labelNoOfCarton.Text

        Return Nothing
    End Function
    ''' <summary>
    ''' The button caption selects the mode. "&amp;Save" carries the mnemonic ampersand, and any
    ''' other caption does nothing.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click


        If PackingList.Items.Count = 0 Then

            MsgBox("No Data In The List To Save.", MsgBoxStyle.Critical, "No Data")
        ElseIf txtPackingListno.Text = "" Then
            MsgBox("Please Enter Packing No")
            txtPackingListno.Focus()
        Else
            If Button4.Text = "&Save" Then
                saveInvoice()
            ElseIf Button4.Text = "Update" Then
                updateInvoice()
            End If
        End If

    End Sub
    ''' <summary>
    ''' On a database error it reports and exits, leaving the list and form intact for another try.
    ''' Only after success does it clear the form and lists, zero the totals and switch the button
    ''' back to save mode.
    ''' </summary>
    Public Function updateInvoice() As Boolean
        If PackingList.Items.Count = 0 Then
            MsgBox("Packing List Empty", MsgBoxStyle.Exclamation, "Empty!")
        Else
            If MsgBox("Are you want to Update data ?", MsgBoxStyle.YesNo, "Confirmation") = MsgBoxResult.Yes Then
                Try
                    updatePackingDetailData()
                Catch ex As Exception
                    MsgBox("Error While Update Data of Packing Detail", MsgBoxStyle.Exclamation, "Error!")
                    Exit Function
                End Try


                MsgBox("Successfully Updated", MsgBoxStyle.Information, "Updated")

                clearData()

                Button4.Text = "&Save"


                PackingList.Items.Clear()

                stocks.Items.Clear()
                labTotalNoOfCartons.Text = 0

                labTotalPcs.Text = 0
            End If
        End If
    End Function
    ''' <summary>
    ''' Inserts only rows whose carpet number (column 5) is not yet in packingdetail. Rows already
    ''' stored are left unchanged, so edits to them are not written. Each row rescans the whole
    ''' CarpetNo column.
    ''' </summary>
    Public Function updatePackingDetailData() As Boolean
        For i = 0 To PackingList.Items.Count - 1
            Dim cmmb As MySqlCommand
            Dim sql As String = "select CarpetNo from packingdetail"
            cmmb = New MySqlCommand(sql, con)
            Dim rdr = cmmb.ExecuteReader
            Dim exsist As Boolean = False
            While rdr.Read
                If PackingList.Items(i).SubItems(5).Text = rdr.GetString(0) Then
                    exsist = True
                    Exit While
                End If
            End While
            ' The reader must be closed before the inserts below, because the connection allows
            ' only one open reader at a time.
            rdr.Close()

            If Not exsist Then
                sql = "insert into PackingDetail values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15)"
                Dim cmmb2 As MySqlCommand
                cmmb2 = New MySqlCommand(sql, con)
                ' PackingDetail is filled by position. p0 is the bale no, p1–p13 are columns 1–13,
                ' p14 is the packing list number, and p15 is column 15 (tno). Column 14 is not
                ' written.
                cmmb2.Parameters.AddWithValue("@p0", PackingList.Items(i).Text)
                For j = 1 To 13
                    cmmb2.Parameters.AddWithValue("@p" & j, PackingList.Items(i).SubItems(j).Text)
                Next
                cmmb2.Parameters.AddWithValue("@p14", txtPackingListno.Text)
                cmmb2.Parameters.AddWithValue("@p15", PackingList.Items(i).SubItems(15).Text)
                cmmb2.ExecuteNonQuery()

                ' Marks the carpet as out of stock in finishedstock and stores the packing date in
                ' rejected, keyed by the carpet number from column 5.
                If Not rbnWithoutStock.Checked Then
                    sql = "update finishedstock set instock=0,rejected=@rejected where baleno=@baleno"
                    Dim cmmb3 As MySqlCommand
                    cmmb3 = New MySqlCommand(sql, con)
                    cmmb3.Parameters.AddWithValue("@rejected", dtpPackingDate.Text)
                    cmmb3.Parameters.AddWithValue("@baleno", PackingList.Items(i).SubItems(5).Text)
                    cmmb3.ExecuteNonQuery()
                End If

            End If

        Next

    End Function

    ''' <summary>
    ''' Checks that the packing list number is not already used, then steps the tab control back one
    ''' page. Missing invoice or order numbers stop it with a message.
    ''' </summary>
    Public Function saveInvoice() As Boolean

        If txtInvoiceNo.Text = "" Then
            MsgBox("Please Enter Invice No")
        ElseIf cmbOrderSheetNo.Text = "" Then
            MsgBox("Please Enter Order No")
        Else
            Dim cmmb As New MySqlCommand
            Dim rdr As MySqlDataReader = Nothing

            Try
                Dim sql = "Select distinct(PackingListNo) from packingdetail"
                cmmb = New MySqlCommand(sql, con)
                rdr = cmmb.ExecuteReader
                Do While rdr.Read
                    ' VB compares Nothing as an empty string here, so empty numbers are skipped.
                    If rdr.GetString(0) <> Nothing Then
                        If rdr.GetString(0) = txtPackingListno.Text Then
                            ' Answering Yes stops the scan and continues. No closes the reader and
                            ' leaves before the tab change.
                            Dim chk As DialogResult = MsgBox("This Packing List No Already Exists.Do You Want To Continue ?", MsgBoxStyle.YesNo, "Conformation")
                            If chk = Windows.Forms.DialogResult.Yes Then
                                Exit Do
                            Else
                                rdr.Close()
                                Exit Function
                            End If
                        End If
                    End If

                Loop
                rdr.Close()
            Catch ex As Exception
                If rdr IsNot Nothing Then rdr.Close()

            End Try

            TabControl1.SelectTab(TabControl1.SelectedIndex - 1)

        End If

    End Function

    ''' <summary>
    ''' Puts every listed carpet back in stock (instock=1), matched by column 5. It does this only
    ''' when tablename is "finishedstock"; for raw stock it does nothing.
    ''' </summary>
    Public Function removeFinisheStockUpdate() As Boolean
        For i = 0 To PackingList.Items.Count - 1


            If tablename = "finishedstock" Then


                ' The table name is concatenated into the SQL. In the shown code it is only ever
                ' set to one of two fixed literals.
                Dim sql As String = "update " + tablename + " set instock=1 where baleno=@baleno"
                Dim cmmb3 As MySqlCommand
                cmmb3 = New MySqlCommand(sql, con)
                cmmb3.Parameters.AddWithValue("@baleno", PackingList.Items(i).SubItems(5).Text)
                cmmb3.ExecuteNonQuery()
            End If
        Next
    End Function
    Public Function saveGeneralPackingData() As Boolean
        Dim cmmb As MySqlCommand
        Dim LenType As String = ""
        Dim chargeOnly = ""


        ' Only the meter button gives "M". Pieces and feet are both stored as "F".
        If rbMeter.Checked = True Then
            LenType = "M"

        Else
            LenType = "F"
        End If


        If chbCreateProformaInvoiceOnly.Checked = True Then
            chargeOnly = "yes"
        Else
            chargeOnly = "No"
        End If


        ' Positional insert: the ten values must match PackingGeneral's column order.
        Dim sql = "insert into PackingGeneral values(@plno,@invno,@ordno,@pdate,@odate,@lentype,@fob,@euro,@chargeonly,@currat)"

        cmmb = New MySqlCommand(sql, con)
        cmmb.Parameters.AddWithValue("@plno", txtPackingListno.Text)
        cmmb.Parameters.AddWithValue("@invno", txtInvoiceNo.Text)
        cmmb.Parameters.AddWithValue("@ordno", txtOrderNo.Text)
        cmmb.Parameters.AddWithValue("@pdate", dtpPackingDate.Text)
        cmmb.Parameters.AddWithValue("@odate", dtpOrderDate.Text)
        cmmb.Parameters.AddWithValue("@lentype", LenType)
        cmmb.Parameters.AddWithValue("@fob", cmbFOB.Text)
        cmmb.Parameters.AddWithValue("@euro", cmbEURO.Text)
        cmmb.Parameters.AddWithValue("@chargeonly", chargeOnly)
        cmmb.Parameters.AddWithValue("@currat", currat.Text)
        cmmb.ExecuteNonQuery()
    End Function
    ''' <summary>
    ''' Finished stock is used for the finished-stock, selected-order and RadioButton7 modes. Every
    ''' other case means raw stock.
    ''' </summary>
    Public Function tableSelection() As Boolean

        If rdFinishedStock.Checked = True Or rbnSelectedOrderNo.Checked = True Or RadioButton7.Checked = True Then
            tablename = "finishedstock"
        Else
            tablename = "rawstock"
        End If

    End Function



    ''' <summary>
    ''' Unlike updatePackingDetailData, this inserts every row without checking for existing carpet
    ''' numbers.
    ''' </summary>
    Public Function savePackingDetailData() As Boolean
        For i = 0 To PackingList.Items.Count - 1
            Dim sql As String
            Dim cmmb, cmmb1 As MySqlCommand
            Try


                sql = "insert into PackingDetail values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15)"

                cmmb = New MySqlCommand(sql, con)
                cmmb.Parameters.AddWithValue("@p0", PackingList.Items(i).Text)
                For j = 1 To 13
                    cmmb.Parameters.AddWithValue("@p" & j, PackingList.Items(i).SubItems(j).Text)
                Next
                cmmb.Parameters.AddWithValue("@p14", txtPackingListno.Text)
                cmmb.Parameters.AddWithValue("@p15", PackingList.Items(i).SubItems(15).Text)
                cmmb.ExecuteNonQuery()

            Catch ex As Exception

                sql = "insert into PackingDetail values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,0)"

                Dim cmmb4 As New MySqlCommand(sql, con)
                cmmb4.Parameters.AddWithValue("@p0", PackingList.Items(i).Text)
                For j = 1 To 13
                    cmmb4.Parameters.AddWithValue("@p" & j, PackingList.Items(i).SubItems(j).Text)
                Next
                cmmb4.Parameters.AddWithValue("@p14", txtPackingListno.Text)
                cmmb4.ExecuteNonQuery()

            End Try


            ' Runs after whichever insert succeeded, clearing instock and recording the packing
            ' date for the carpet in column 5.
            If Not rbnWithoutStock.Checked Then
                sql = "update finishedstock set instock = 0,rejected=@rejected where baleno=@baleno"
                cmmb1 = New MySqlCommand(sql, con)
                cmmb1.Parameters.AddWithValue("@rejected", dtpPackingDate.Text)
                cmmb1.Parameters.AddWithValue("@baleno", PackingList.Items(i).SubItems(5).Text)
                cmmb1.ExecuteNonQuery()
            End If

        Next
    End Function
    Public Function savePackingInfoData() As Boolean
        Dim cmmb As MySqlCommand

        Dim sql = "insert into PackingInfo values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15,@p16,@p17,@p18)"
        ' Nineteen values bound in order to p0–p18. Adding or reordering a field means keeping
        ' this array in step with PackingInfo's columns.
        Dim values() As String = {txtPackingListno.Text, cmbBuyerCode.Text, txtExporter.Text, txtBuyerIfOther.Text, txtConsignee.Text, txtExporterRef.Text, txtNotifyAddress.Text, txtPreCarriageBy.Text, txtPlaceOfReceipt.Text, txtCountryOfOrgin.Text, txtCountryOfFinal.Text, txtvesselfilghtno.Text, txtportofloading.Text, txtportofdischarge.Text, txtfinaldestination.Text, txtTermOfPayment.Text, txtMarksNo.Text, txtKindsOfPackage.Text, txtDescriptionOfGoods.Text}
        cmmb = New MySqlCommand(sql, con)
        For j = 0 To values.Length - 1
            cmmb.Parameters.AddWithValue("@p" & j, values(j))
        Next
        cmmb.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Deletes the header row for the current packing list number.
    ''' </summary>
    Public Function removeGeneralPackingData() As Boolean

        Dim sql As String = "delete from PackingGeneral where PackingListNo=@plno "
        Dim cmmb As New MySqlCommand(sql, con)
        cmmb.Parameters.AddWithValue("@plno", txtPackingListno.Text)
        cmmb.ExecuteNonQuery()
    End Function

    ''' <summary>
    ''' Deletes the shipping-info row for the current packing list number.
    ''' </summary>
    Public Function removePackingInfoData() As Boolean
        Dim sql As String = "delete from PackingInfo where PackingListNo=@plno "
        Dim cmmb As New MySqlCommand(sql, con)
        cmmb.Parameters.AddWithValue("@plno", txtPackingListno.Text)
        cmmb.ExecuteNonQuery()

    End Function

    Private Sub txtCarpetNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtcarpetno.KeyDown


        ' Without-stock mode may continue with an empty stocks list. In that case the loop below
        ' never runs, x stays False and no "not found" message appears.
        If e.KeyCode = Keys.Enter Then

            Dim i As Integer
            Dim x As Boolean = False
            If stocks.Items.Count = 0 And rbnWithoutStock.Checked = False Then
                MsgBox("Stock List Empty", MsgBoxStyle.Exclamation, "Stock Empty!")
                Exit Sub
            End If

            ' i has not been assigned yet and is 0, so the label panel shows the first stock row's
            ' values, not the typed carpet's.
            If Onlysiz.Checked = True AndAlso stocks.Items.Count > 0 Then
                Panellable.Visible = True
                lblqlty.Text = stocks.Items(i).SubItems(1).Text
                lbldsg.Text = stocks.Items(i).SubItems(2).Text
                lblcolor.Text = stocks.Items(i).SubItems(3).Text
                lblsize.Text = stocks.Items(i).SubItems(4).Text
                labLengthType.Text = stocks.Items(i).SubItems(5).Text
            Else
                Panellable.Visible = False
            End If

            ' x is set True on each mismatch and reset to False on a match, which ends the loop.
            ' Only a full pass with no match leaves it True.
            For i = 0 To stocks.Items.Count - 1

                If stocks.Items(i).SubItems(0).Text = txtcarpetno.Text Then

                    txtquality.Text = stocks.Items(i).SubItems(1).Text
                    txtdesign.Text = stocks.Items(i).SubItems(2).Text
                    txtcolor.Text = stocks.Items(i).SubItems(3).Text
                    txtsize.Text = stocks.Items(i).SubItems(4).Text
                    txtGrWt.Text = 0.0
                    txtWt.Text = 0.0
                    txtOrderNo.Text = stocks.Items(i).SubItems(6).Text
                    labelNoOfCarton.Text = 1
                    LabelQuantity.Text = 1
                    ' Takes the length column (7) of the matched row, replacing anything the panel
                    ' branch set.
                    labLengthType.Text = stocks.Items(i).SubItems(7).Text
                    x = False
                    Exit For
                Else
                    x = True
                End If
            Next
            If x = True Then
                MsgBox("Carpet Not found", MsgBoxStyle.Exclamation, "Stock NOT Found!")

            Else

            End If
        End If

    End Sub

    Private Sub rdFinishedStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdFinishedStock.CheckedChanged
        ' Switching the source table reloads stock through load_data.
        If rdFinishedStock.Checked Then tablename = "finishedstock" : load_data()
    End Sub
    ''' <summary>
    ''' Rebuilds the carpet box's autocomplete list from the first column of stocks. The box is
    ''' disabled during the rebuild and cleared of its text. An empty stocks list leaves the
    ''' suggestions empty.
    ''' </summary>
    Public Function loadCarpetNoFromList() As Boolean
        txtcarpetno.Enabled = False
        txtcarpetno.AutoCompleteCustomSource.Clear()

        txtcarpetno.Text = ""


        If Not stocks.Items.Count = 0 Then

            For i = 0 To stocks.Items.Count - 1

                txtcarpetno.AutoCompleteCustomSource.Add(stocks.Items(i).Text)

            Next
        End If
        txtcarpetno.Enabled = True

    End Function

    Private Sub rbnRawStock_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbnRawStock.CheckedChanged
        If rbnRawStock.Checked Then tablename = "rawstock" : load_data()
    End Sub

    Private Sub cmbSelectedOrderNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSelectedOrderNo.SelectedIndexChanged
        load_data()
    End Sub

    Function load_data2()
        Dim sql As String

        ' RadioButton7 filters by combo boxes: 4 quality, 3 design, 2 color, 1 size. All four
        ' filled uses all filters. An empty size drops size. Empty size and color keep quality and
        ' design. Any other mix, such as size filled but design empty, filters on quality alone.
        If RadioButton7.Checked = True Then
            If Not ComboBox1.Text = "" And Not ComboBox2.Text = "" And Not ComboBox3.Text = "" And Not ComboBox4.Text = "" Then
                sql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design and color=@color and siz=@siz and instock=1"
            ElseIf Not ComboBox4.Text = "" And Not ComboBox3.Text = "" And Not ComboBox2.Text = "" And ComboBox1.Text = "" Then
                sql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design and color=@color and instock=1"
            ElseIf Not ComboBox4.Text = "" And Not ComboBox3.Text = "" And ComboBox2.Text = "" And ComboBox1.Text = "" Then
                sql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and design=@design  and instock=1"
            Else
                sql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where quality=@quality and instock=1"

            End If
        Else

            ' Outside RadioButton7 mode, stock is selected by order sheet number. Every query
            ' returns only rows with instock=1.
            sql = "select baleno,quality,design,color,siz,instock,osno,len,shape,tno from finishedstock where osno=@osno and instock=1"
        End If

        txtcarpetno.Items.Clear()

        Dim cmmb As New MySqlCommand(sql, con)
        ' All five parameters are bound whichever query text was chosen.
        cmmb.Parameters.AddWithValue("@quality", ComboBox4.Text)
        cmmb.Parameters.AddWithValue("@design", ComboBox3.Text)
        cmmb.Parameters.AddWithValue("@color", ComboBox2.Text)
        cmmb.Parameters.AddWithValue("@siz", ComboBox1.Text)
        cmmb.Parameters.AddWithValue("@osno", cmbSelectedOrderNo.Text)
        Dim rdr As MySqlDataReader = cmmb.ExecuteReader
        Try
            ' stocks is cleared only when rows came back. With no rows the previous stock list
            ' stays and only a message is shown.
            If rdr.HasRows Then

                stocks.Items.Clear()
                Dim i = 0

                While rdr.Read
                    txtcarpetno.Items.Add(rdr.GetString(0))
                    txtcarpetno.AutoCompleteCustomSource.Add(rdr.GetString(0))
                    ' Columns are copied in select order (baleno, quality, design, color, siz,
                    ' instock, osno, len, shape, tno), which fill_qlty and the carpet-number
                    ' lookup index into. A null column makes GetString throw, which the Catch
                    ' reports, leaving the rows loaded so far.
                    stocks.Items.Add(rdr.GetString(0))
                    stocks.Items(i).SubItems.Add(rdr.GetString(1))
                    stocks.Items(i).SubItems.Add(rdr.GetString(2))
                    stocks.Items(i).SubItems.Add(rdr.GetString(3))
                    stocks.Items(i).SubItems.Add(rdr.GetString(4))
                    stocks.Items(i).SubItems.Add(rdr.GetString(5))
                    stocks.Items(i).SubItems.Add(rdr.GetString(6))
                    stocks.Items(i).SubItems.Add(rdr.GetString(7))
                    stocks.Items(i).SubItems.Add(rdr.GetString(8))
                    stocks.Items(i).SubItems.Add(rdr.GetString(9))
                    i = i + 1
                End While
                rdr.Close()
            Else


                MsgBox("Stock is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")

            End If
        Catch ex As Exception
            MsgBox("Error While Loading Stock: " & ex.Message, MsgBoxStyle.Exclamation, "Error!")
        Finally
            ' Finally closes the reader on every path, including after the explicit Close above.
            rdr.Close()
        End Try
        ' Replaces the autocomplete entries added in the loop with a fresh set built from stocks.
        loadCarpetNoFromList()
    End Function
End Class
