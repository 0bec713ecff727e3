' Fills the packing-list form's lookup lists from MySQL when the form loads, saves and recalls
' buyer shipping templates, and adds carpets from the stock list to the packing list. All queries
' share the connection con. Each reader is closed before the next command runs, because a MySQL
' connection can have only one open reader at a time. Choosing a buyer code fills the shipping
' text boxes from the template, in the same column order the save handler inserts. The add handler
' checks the carpet against stocks and PackingList, then adds one carpet or, in roll mode, takes
' rows from the top of stocks while advancing the bale number.
Imports MySql.Data.MySqlClient
Imports Num2Alpha
Imports dbBR.ExportExcel

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    Private Sub TextBox9_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub Panel10_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel10.Paint
    End Sub

    Private Sub finaldestination_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtfinaldestination.TextChanged

    End Sub

    ''' <summary>
    ''' Puts the order date of the chosen order sheet into dtpOrderDate. If several rows match, the
    ''' last one read wins. If none match, the date picker keeps its previous value. Any read error
    ''' ends the handler silently.
    ''' </summary>
    Private Sub cmbOrderSheetNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbOrderSheetNo.SelectedIndexChanged
        Dim str As String
        str = "select dat from ordersheet where osno=@osno"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@osno", cmbOrderSheetNo.Text)
        ' ExecuteReader runs before the Try, so an error while opening the reader is not handled
        ' by the Catch below.
        Dim readed As MySqlDataReader = cmd.ExecuteReader()
        Try
            While readed.Read
                dtpOrderDate.Text = readed.GetString(0)
            End While
            readed.Close()
        Catch ex As Exception
            Exit Sub
        Finally
            readed.Close()
        End Try
    End Sub

    ''' <summary>
    ''' The loaders run one after another on the same connection. Each closes its reader before
    ''' returning, which lets the next one execute. Setting the labels to the Integer 0 stores the
    ''' text "0".
    ''' </summary>
    Private Sub frmPakingList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelQuantity.Text = 0
        labelNoOfCarton.Text = 0
        loadOrderSheetNo()
        loadBuyerCode()
        loadPackingListInInfo()
        loadPackingListAutoComplete()
        LoadInvoiceNo()
        Load_pckqlt_dsgn()
        Panel14.Visible = False
    End Sub
    ''' <summary>
    ''' Adds every invoice number in PackingGeneral to the invoice box's autocomplete list. The
    ''' Boolean result is never assigned, so it is always False.
    ''' </summary>
    Function LoadInvoiceNo() As Boolean
        Dim str As String
        str = "select InvoiceNo from PackingGeneral"
        Dim cmd As New MySqlCommand(str, con)
        Dim readed As MySqlDataReader = cmd.ExecuteReader()
        Try
            While readed.Read
                txtInvoiceNo.AutoCompleteCustomSource.Add(readed.GetString(0))
            End While
            readed.Close()
        Catch ex As Exception
            Exit Function
        Finally
            readed.Close()
        End Try
    End Function
    ''' <summary>
    ''' Same pattern as LoadInvoiceNo, but feeds packing list numbers into the packing list number
    ''' box's suggestions.
    ''' </summary>
    Function loadPackingListAutoComplete() As Boolean
        Dim strsel As String
        strsel = "select PackingListNo from PackingGeneral"
        Dim cmd As New MySqlCommand(strsel, con)
        Dim read As MySqlDataReader
        read = cmd.ExecuteReader()
        Try
            While (read.Read)
                txtPackingListno.AutoCompleteCustomSource.Add(read.GetString(0))
            End While
            read.Close()
        Catch ex As Exception
            Exit Function
        Finally
            read.Close()
        End Try
    End Function
    ''' <summary>
    ''' Each packing list number in PackingInfo goes both into the combo's drop-down items and into
    ''' its autocomplete source.
    ''' </summary>
    Function loadPackingListInInfo() As Boolean
        Dim strsel As String
        strsel = "select PackingListNo from PackingInfo"
        Dim cmd As New MySqlCommand(strsel, con)
        Dim read As MySqlDataReader
        read = cmd.ExecuteReader()
        Try
            While (read.Read)
                cmbPackingInfo.Items.Add(read.GetString(0))
                cmbPackingInfo.AutoCompleteCustomSource.Add(read.GetString(0))
            End While
            read.Close()
        Catch ex As Exception
            Exit Function
        Finally
            read.Close()
        End Try
    End Function
    ''' <summary>
    ''' Unlike the other loaders, this one creates the reader inside the Try. A failure at execute
    ''' time is therefore shown to the user. The Nothing check in Finally covers the case where no
    ''' reader was ever created.
    ''' </summary>
    Function loadBuyerCode() As Boolean
        Dim str As String
        str = "select distinct(bcode) from buyer"
        Dim cmd As MySqlCommand
        cmd = New MySqlCommand(str, con)

        Dim read As MySqlDataReader = Nothing

        Try
            read = cmd.ExecuteReader()
            While (read.Read)
                ' Each distinct buyer code feeds two controls: the template combo cmbBuyerCode and
                ' byrcod, which also gets it as an autocomplete suggestion.
                cmbBuyerCode.Items.Add(read.GetString(0))

                byrcod.Items.Add(read.GetString(0))

                byrcod.AutoCompleteCustomSource.Add(read.GetString(0))
            End While
            read.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
            Exit Function
        Finally
            If read IsNot Nothing Then read.Close()
        End Try
    End Function
    ''' <summary>
    ''' distinct keeps an order sheet number that appears on several ordersheet rows from being
    ''' listed more than once.
    ''' </summary>
    Function loadOrderSheetNo() As Boolean
        Dim strsel As String
        strsel = "select distinct(osno) from ordersheet"
        Dim cmd As New MySqlCommand(strsel, con)
        Dim read As MySqlDataReader
        read = cmd.ExecuteReader()
        Try
            While (read.Read)
                cmbOrderSheetNo.Items.Add(read.GetString(0))
                cmbOrderSheetNo.AutoCompleteCustomSource.Add(read.GetString(0))
            End While
            read.Close()
        Catch ex As Exception
            Exit Function
        Finally
            read.Close()
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FadeClose(Me)
    End Sub

    ''' <summary>
    ''' Saves the shipping fields as a new template, but only when no BuyerTemplates row has this
    ''' buyer code yet. An existing code is refused, not overwritten.
    ''' </summary>
    Private Sub btnSaveBuyerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBuyerInfo.Click
        Dim str As String
        str = "select BuyerCode from BuyerTemplates where Buyercode=@bcode"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@bcode", cmbBuyerCode.Text)
        Dim readed As MySqlDataReader = cmd.ExecuteReader()
        Try
            Dim check = True
            While readed.Read()
                check = False
            End While
            ' The lookup reader must be closed here, before the insert runs on the same
            ' connection. Otherwise the connection would still be busy with the open reader.
            readed.Close()
            If check Then
                ' The insert gives no column list, so the 15 values must follow the table's column
                ' order. Value 1 is the buyer code, and values 2 to 15 line up with the columns 1
                ' to 14 that lod_buyer_data reads back.
                str = "insert into BuyerTemplates values(@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14,@p15)"
                Dim cmds As New MySqlCommand(str, con)
                cmds.Parameters.AddWithValue("@p1", cmbBuyerCode.Text)
                cmds.Parameters.AddWithValue("@p2", txtExporter.Text)
                cmds.Parameters.AddWithValue("@p3", txtBuyerIfOther.Text)
                cmds.Parameters.AddWithValue("@p4", txtConsignee.Text)
                cmds.Parameters.AddWithValue("@p5", txtExporterRef.Text)
                cmds.Parameters.AddWithValue("@p6", txtNotifyAddress.Text)
                cmds.Parameters.AddWithValue("@p7", txtPreCarriageBy.Text)
                cmds.Parameters.AddWithValue("@p8", txtPlaceOfReceipt.Text)
                cmds.Parameters.AddWithValue("@p9", txtCountryOfOrgin.Text)
                cmds.Parameters.AddWithValue("@p10", txtCountryOfFinal.Text)
                cmds.Parameters.AddWithValue("@p11", txtvesselfilghtno.Text)
                cmds.Parameters.AddWithValue("@p12", txtportofloading.Text)
                cmds.Parameters.AddWithValue("@p13", txtportofdischarge.Text)
                cmds.Parameters.AddWithValue("@p14", txtfinaldestination.Text)
                cmds.Parameters.AddWithValue("@p15", txtTermOfPayment.Text)
                cmds.ExecuteNonQuery()
                MsgBox("Successfully Saved", MsgBoxStyle.Information, "Saved")
                clearData()
            Else
                MsgBox("Please choose other Buyer code", MsgBoxStyle.Exclamation, "Save Error!")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Save Error!")
            Exit Sub
        Finally
            readed.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Blanks the buyer code and every shipping text box after a save. It also empties the
    ''' description and kinds-of-package boxes, which are not part of the saved template.
    ''' </summary>
    Function clearData() As Boolean
        cmbBuyerCode.Text = ""
        txtBuyerIfOther.Text = ""
        txtConsignee.Text = ""
        txtCountryOfFinal.Text = ""
        txtCountryOfOrgin.Text = ""
        txtDescriptionOfGoods.Text = ""
        txtExporter.Text = ""
        txtExporterRef.Text = ""
        txtKindsOfPackage.Text = ""
        txtNotifyAddress.Text = ""
        txtPlaceOfReceipt.Text = ""
        txtportofdischarge.Text = ""
        txtportofloading.Text = ""
        txtPreCarriageBy.Text = ""
        txtTermOfPayment.Text = ""
        txtvesselfilghtno.Text = ""
        txtfinaldestination.Text = ""
    End Function

    Private Sub cmbBuyerCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBuyerCode.SelectedIndexChanged
        lod_buyer_data()
    End Sub
    ''' <summary>
    ''' Reads the template for the current buyer code. Columns 1 to 14 go into the shipping boxes;
    ''' column 0 is the code itself. With no matching row, the boxes are emptied and a message is
    ''' shown.
    ''' </summary>
    Function lod_buyer_data()
        Dim str As String
        str = "select * from BuyerTemplates where Buyercode=@bcode"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@bcode", cmbBuyerCode.Text)
        Dim readed As MySqlDataReader = cmd.ExecuteReader()
        Try

            If readed.HasRows() Then
                While readed.Read()
                    txtExporter.Text = readed.GetString(1)
                    txtBuyerIfOther.Text = readed.GetString(2)
                    txtConsignee.Text = readed.GetString(3)
                    txtExporterRef.Text = readed.GetString(4)
                    txtNotifyAddress.Text = readed.GetString(5)
                    txtPreCarriageBy.Text = readed.GetString(6)
                    txtPlaceOfReceipt.Text = readed.GetString(7)
                    txtCountryOfOrgin.Text = readed.GetString(8)
                    txtCountryOfFinal.Text = readed.GetString(9)
                    txtvesselfilghtno.Text = readed.GetString(10)
                    txtportofloading.Text = readed.GetString(11)
                    txtportofdischarge.Text = readed.GetString(12)
                    txtfinaldestination.Text = readed.GetString(13)
                    txtTermOfPayment.Text = readed.GetString(14)
                End While
                readed.Close()
            Else
                ' Nothing is saved for this code, so the previous buyer's fields are emptied.
                txtExporter.Text = ""
                txtBuyerIfOther.Text = ""
                txtConsignee.Text = ""
                txtExporterRef.Text = ""
                txtNotifyAddress.Text = ""
                txtPreCarriageBy.Text = ""
                txtPlaceOfReceipt.Text = ""
                txtCountryOfOrgin.Text = ""
                txtCountryOfFinal.Text = ""
                txtvesselfilghtno.Text = ""
                txtportofloading.Text = ""
                txtportofdischarge.Text = ""
                txtfinaldestination.Text = ""
                txtTermOfPayment.Text = ""
                MsgBox("Buyer Detail is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
                Exit Function

            End If
        Catch ex As Exception
            Exit Function
        Finally
            readed.Close()
        End Try

    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        FadeClose(Me)
    End Sub

    Private Sub btnNextGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextGen.Click

    End Sub

    ''' <summary>
    ''' The count check keeps RemoveAt from being called on an empty list. Otherwise the row at
    ''' position index is removed.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        If PackingList.Items.Count = 0 Then
            MsgBox("No Data found for Remove", MsgBoxStyle.Exclamation, "Data Not Found!")
        Else
            PackingList.Items.RemoveAt(index)
        End If
    End Sub

    ''' <summary>
    ''' Validates the carpet and form fields, then adds it to PackingList. In roll mode
    ''' (RadioButton7) it instead adds TextBox1 pieces taken from the top of stocks, one
    ''' LoadInPackingList call per piece, and refreshes the carton and piece totals after each.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        Dim qltyIndex As Integer
        Dim check As Boolean = False

        ' The carpet number must match column 0 of a row still in stocks, unless packed without stock.
        For i As Integer = 0 To stocks.Items.Count - 1
            If stocks.Items(i).SubItems(0).Text = txtcarpetno.Text Then
                check = True
                Exit For
            End If
        Next
        ' With rbnWithoutStock checked, a carpet number missing from stocks is still accepted.
        If check = False And Not rbnWithoutStock.Checked Then
            MsgBox("This Carpet No. Not Exists.", MsgBoxStyle.Critical, "Not Exists")
            txtcarpetno.Focus()
            Exit Sub
        End If

        If RadioButton7.Checked = True Then
            If TextBox1.Text = "" Then
                MsgBox("Quantity Field (Pieces Per Roll) is Empty,Please Fill it.")
                Exit Sub
            End If
            ' The Text is converted to a number for these comparisons, so non-numeric input
            ' is rejected first.
            If Not IsNumeric(TextBox1.Text) Then
                MsgBox("Quantity Field (Pieces Per Roll) must be a number.")
                Exit Sub
            End If
            ' VB converts the text to a number for the comparison. For example, "5" against 3
            ' stock rows is rejected, so the roll loop below never indexes past the end of stocks.
            If TextBox1.Text > stocks.Items.Count Then
                MsgBox("Qnty entered is greater than the availablity.")
                Exit Sub
            End If
            If TextBox1.Text < 1 Then
                MsgBox("Qnty entered is less than 1")
                Exit Sub
            End If
            fill_qlty(0)
        End If

        Dim CN As String = ""
        ' In VB, comparing a String to Nothing with = treats Nothing as "", so this catches both
        ' empty and unset boxes.
        If txtBaleNo.Text = Nothing Or txtcarpetno.Text = Nothing Or txtquality.Text = Nothing Or txtdesign.Text = Nothing Or txtcolor.Text = Nothing Or txtsize.Text = Nothing Or txtOrderNo.Text = Nothing Then
            MsgBox("Some fields are empty", MsgBoxStyle.Exclamation, "Empty Fields Error!")
            Exit Sub
        Else
            Panellable.Visible = False
            For i As Integer = 0 To PackingList.Items.Count - 1
                ' Column 5 of PackingList holds the carpet number. In roll mode the later rows
                ' taken from stocks are checked as well, below.
                If PackingList.Items(i).SubItems(5).Text = txtcarpetno.Text Then
                    MsgBox("this Carpet Already Added", MsgBoxStyle.Exclamation, "Selection Error!")
                    txtcarpetno.Focus()
                    Exit Sub
                End If
            Next
            Dim CP As String = ""
            If RadioButton7.Checked = True Then
                Dim cnt, carpetno As Integer
                cnt = 0
                ' Only rows 0 to n-1 of stocks are checked, because those are exactly the rows the
                ' roll loop below will consume.
                For j As Integer = 0 To TextBox1.Text - 1
                    For k As Integer = 0 To PackingList.Items.Count - 1
                        If PackingList.Items(k).SubItems(5).Text = stocks.Items(j).SubItems(0).Text Then
                            MsgBox("this Carpet Already Added", MsgBoxStyle.Exclamation, "Selection Error!")
                            txtcarpetno.Focus()
                            Exit Sub
                        End If
                    Next
                Next
                If TextBox2.Text = "" Then
                    ' carpetno is the number of pieces per bale. Cancelling the InputBox returns
                    ' an empty string, which leaves the handler without adding anything. With 0,
                    ' cnt never matches, so the bale number never advances.
                    Dim baleInput As String = InputBox("Please Enter Roll No", "Bell No", 1)
                    If baleInput = "" Then Exit Sub
                    carpetno = baleInput
                Else
                    carpetno = TextBox2.Text
                End If
                ' qltyIndex is never assigned, so every pass calls fill_qlty(0). Row 0 of stocks
                ' is removed at the end of each pass, so the next stock row moves up into position
                ' 0. Example: 5 pieces, 2 per bale, txtBaleNo 10. The bale number becomes 11 after
                ' the second piece and 12 after the fourth, and stays 12 after the fifth.
                For i As Integer = 0 To TextBox1.Text - 1
                    fill_qlty(qltyIndex)
                    LoadInPackingList()
                    labTotalNoOfCartons.Text = totalCartons
                    labTotalPcs.Text = totalpcs
                    stocks.Items.RemoveAt(0)
                    cnt = cnt + 1
                    If cnt = carpetno Then
                        cnt = 0
                        Dim baleno As Integer
                        ' txtBaleNo.Text is converted to Integer here, so non-numeric bale text
                        ' raises a conversion error at this point.
                        baleno = txtBaleNo.Text
                        txtBaleNo.Text = baleno + 1
                    End If
                Next
                ' Setting the per-bale count to 1 means the next roll add uses it without showing
                ' the InputBox prompt.
                TextBox2.Text = 1
            Else
                LoadInPackingList()
                labTotalNoOfCartons.Text = totalCartons
                labTotalPcs.Text = totalpcs
            End If

            ' Focus returns to the bale box, ready for the next entry.
            txtBaleNo.Focus()

        End If
    End Sub

End Class
