' Lets a user pick an invoice number, list that invoice's rows from the invoice table in a grid,
' load one row into text boxes, and then update or delete it. Load fills the number combo. The
' search button and loaddata_list fill the grid with reader column 1 as the item text and columns
' 2 to 13 as subitems 1 to 12. Selecting a row copies those 13 cells into the text boxes and
' leaves the row's index in the field i, which update and delete read to get the row's old values.
' After either change the grid is reloaded by the same invoice number and the boxes are emptied.
' Every command runs on con, which this code never opens, so it must already be open.
Imports System.Text
Imports MySql.Data.MySqlClient
Public Class editInvoice
    ''' <summary>
    ''' Holds the grid's SelectedIndices collection; the selection handler sets it and is the only
    ''' place that reads it.
    ''' </summary>
    Private index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' Index of the last selected grid row, written only by the selection handler and read by
    ''' updateInvoice and deleteData to find the row's old values. The search and reload methods
    ''' declare their own local i, so filling the grid leaves this field unchanged.
    ''' </summary>
    Dim i As Integer

    Private Sub editInvoice_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadInvoiceNo()
    End Sub

    ''' <summary>
    ''' Fills the packing list combo and its autocomplete list with each distinct invoiceno. Any
    ''' error is reported, leaving whatever was read so far.
    ''' </summary>
    Public Function loadInvoiceNo() As Boolean
        Try
            cmbInvoiceNo.Items.Clear()
            Dim query As String = "select distinct(invoiceno) from invoice"
            Dim cmd As MySqlCommand = New MySqlCommand(query, con)
            Using reader As MySqlDataReader = cmd.ExecuteReader
            Do While (reader.Read)
                cmbInvoiceNo.Items.Add(reader.GetString(0))
                cmbInvoiceNo.AutoCompleteCustomSource.Add(reader.GetString(0))
            Loop
            End Using
        Catch ex As Exception
            MsgBox("Error while load data: " & ex.Message, vbExclamation, "Error")
        End Try
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' In VB, = between a String and Nothing treats Nothing as an empty string, so this is also
        ' true when the combo text is empty.
        If (cmbInvoiceNo.Text = Nothing) Then
            MsgBox("Please enter Packing List no, name")
        Else
            Try
                ' Local counter that shadows the field i. The grid was just cleared and rows are
                ' added in order, so i is always the index of the row just added: row 0 gets the
                ' first reader row.
                Dim i As Integer = 0
                listviewInvoice.Items.Clear()
                Dim query As String = "select * from invoice where invoiceno=@invoiceno"
                Dim cmd As MySqlCommand = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@invoiceno", cmbInvoiceNo.Text)
                ' GetString raises on a NULL column. The Catch then reports it and ends the load
                ' at that row, so the grid shows only the rows before it.
                Using reader As MySqlDataReader = cmd.ExecuteReader
                Do While (reader.Read)
                    ' Reader column 0 is not shown. Column 1 becomes the item text and columns 2
                    ' to 13 become subitems 1 to 12, so SubItems(k) holds reader column k+1.
                    listviewInvoice.Items.Add(reader.GetString(1))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(2))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(3))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(4))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(5))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(6))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(7))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(8))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(9))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(10))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(11))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(12))
                    listviewInvoice.Items(i).SubItems.Add(reader.GetString(13))
                    i += 1
                Loop
                End Using
            Catch ex As Exception
                MsgBox("Error while load data: " & ex.Message, vbExclamation, "Error")
            End Try
        End If

    End Sub
    Private Sub listviewInvoice_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listviewInvoice.SelectedIndexChanged
        index = listviewInvoice.SelectedIndices
        ' With no Dim, the loop variable is the field i, so after the loop it holds the last
        ' selected index. If several rows are selected, the boxes show the last one. When the
        ' selection becomes empty the loop does not run, and both the boxes and i keep their
        ' previous values.
        For Each i In index
            ' Boxes follow grid order: Text, then SubItems 1 to 12, which are reader columns 1 to
            ' 13.
            txtBaleNo.Text = listviewInvoice.Items(i).Text
            txtQuality.Text = listviewInvoice.Items(i).SubItems(1).Text
            txtDesign.Text = listviewInvoice.Items(i).SubItems(2).Text
            txtColor.Text = listviewInvoice.Items(i).SubItems(3).Text
            txtSize.Text = listviewInvoice.Items(i).SubItems(4).Text
            txtCarpetNo.Text = listviewInvoice.Items(i).SubItems(5).Text
            txtDescription.Text = listviewInvoice.Items(i).SubItems(6).Text
            txtQuantity.Text = listviewInvoice.Items(i).SubItems(7).Text
            TxtShape.Text = listviewInvoice.Items(i).SubItems(8).Text
            txtChgOrder.Text = listviewInvoice.Items(i).SubItems(9).Text
            txtGrossWt.Text = listviewInvoice.Items(i).SubItems(10).Text
            txtNetWt.Text = listviewInvoice.Items(i).SubItems(11).Text
            txtRate.Text = listviewInvoice.Items(i).SubItems(12).Text
        Next

    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        updateInvoice()
    End Sub

    Public Function updateInvoice() As Boolean
        ' The checks run in order and a failing one only shows a message. Confirmation is asked
        ' last, so a No answer changes nothing.
        If (listviewInvoice.Items.Count = 0) Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation, "Blank fileds")
        ElseIf (cmbInvoiceNo.Text = Nothing) Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
        ElseIf (listviewInvoice.SelectedIndices.Count = 0) Then
            MsgBox("Please select a record to update!", MsgBoxStyle.Exclamation, "No selection")
        ElseIf (MsgBox("Are you sure to update record", vbYesNo) = vbNo) Then
            Exit Function
        Else
            Try
                ' New values come from all 13 text boxes, but the row is found by invoiceno plus
                ' only the first eight grid cells. Freight, Insurance, Discount, Remarks and Name
                ' are written without being compared, and every row of that invoice that shares
                ' the eight old values is changed.
                Dim query As String = "update invoice set NoOfPcs=@NoOfPcs,NoOfBale=@NoOfBale,Area=@Area,Amount=@Amount,ByrCode=@ByrCode,OrderNo=@OrderNo,Gwgt=@Gwgt,Nwgt=@Nwgt, Freight=@Freight,Insurance=@Insurance,Discount=@Discount,Remarks=@Remarks, Name=@Name where invoiceno=@invoiceno and NoOfPcs=@oldNoOfPcs and NoOfBale=@oldNoOfBale and Area=@oldArea and Amount=@oldAmount and ByrCode=@oldByrCode and OrderNo=@oldOrderNo and Gwgt=@oldGwgt and Nwgt=@oldNwgt"
                Dim cmd As MySqlCommand = New MySqlCommand(query, con)
                ' Boxes map to columns in box order, from txtBaleNo to NoOfPcs through txtRate to
                ' Name, and each value is bound as a string.
                cmd.Parameters.AddWithValue("@NoOfPcs", txtBaleNo.Text)
                cmd.Parameters.AddWithValue("@NoOfBale", txtQuality.Text)
                cmd.Parameters.AddWithValue("@Area", txtDesign.Text)
                cmd.Parameters.AddWithValue("@Amount", txtColor.Text)
                cmd.Parameters.AddWithValue("@ByrCode", txtSize.Text)
                cmd.Parameters.AddWithValue("@OrderNo", txtCarpetNo.Text)
                cmd.Parameters.AddWithValue("@Gwgt", txtDescription.Text)
                cmd.Parameters.AddWithValue("@Nwgt", txtQuantity.Text)
                cmd.Parameters.AddWithValue("@Freight", TxtShape.Text)
                cmd.Parameters.AddWithValue("@Insurance", txtChgOrder.Text)
                cmd.Parameters.AddWithValue("@Discount", txtGrossWt.Text)
                cmd.Parameters.AddWithValue("@Remarks", txtNetWt.Text)
                cmd.Parameters.AddWithValue("@Name", txtRate.Text)
                cmd.Parameters.AddWithValue("@invoiceno", cmbInvoiceNo.Text)
                ' Old values come from grid row i, not from the text boxes, so edits in the boxes
                ' do not change which row matches. Example: with row 2 selected, @oldArea is
                ' Items(2).SubItems(2), which was reader column 3.
                cmd.Parameters.AddWithValue("@oldNoOfPcs", listviewInvoice.Items(i).Text)
                cmd.Parameters.AddWithValue("@oldNoOfBale", listviewInvoice.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@oldArea", listviewInvoice.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@oldAmount", listviewInvoice.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@oldByrCode", listviewInvoice.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@oldOrderNo", listviewInvoice.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@oldGwgt", listviewInvoice.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@oldNwgt", listviewInvoice.Items(i).SubItems(7).Text)
                cmd.ExecuteNonQuery()
                ' Reloading clears the grid and with it the selection, so another update needs a
                ' fresh selection before the SelectedIndices check passes.
                loaddata_list()
                MsgBox("Record updated successfully", vbInformation, "Updated")
                ' Reached only when the update ran without an exception. Otherwise the grid and
                ' the boxes stay as they were.
                clear_Data()
            Catch ex As Exception
                ' Unlike the load methods, this message leaves out the exception text.
                MsgBox("Error while update data", vbInformation, "Updated")
            End Try
        End If

    End Function

    ''' <summary>
    ''' Same fill as the search button, keyed by the current combo text. updateInvoice and
    ''' deleteData call it after their change so the grid matches the table.
    ''' </summary>
    Public Function loaddata_list() As Boolean
        Try
            ' Local counter, as in the search button, so the field i that holds the selected row
            ' is not touched while rows are re-added.
            Dim i As Integer = 0
            listviewInvoice.Items.Clear()
            Dim query As String = "select * from invoice where invoiceno=@invoiceno"
            Dim cmd As MySqlCommand = New MySqlCommand(query, con)
            cmd.Parameters.AddWithValue("@invoiceno", cmbInvoiceNo.Text)
            Using reader As MySqlDataReader = cmd.ExecuteReader
            Do While (reader.Read)
                listviewInvoice.Items.Add(reader.GetString(1))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(2))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(3))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(4))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(5))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(6))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(7))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(8))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(9))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(10))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(11))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(12))
                listviewInvoice.Items(i).SubItems.Add(reader.GetString(13))
                i += 1
            Loop
            End Using
        Catch ex As Exception
            MsgBox("Error while load data: " & ex.Message, vbExclamation, "Error")
        End Try

    End Function

    ''' <summary>
    ''' Empties all 13 detail boxes. The grid, its selection and the field i are left as they are.
    ''' </summary>
    Public Function clear_Data() As Boolean
        txtBaleNo.Text = ""
        txtQuality.Text = ""
        txtDesign.Text = ""
        txtColor.Text = ""
        txtSize.Text = ""
        txtCarpetNo.Text = ""
        txtDescription.Text = ""
        txtQuantity.Text = ""
        TxtShape.Text = ""
        txtChgOrder.Text = ""
        txtGrossWt.Text = ""
        txtNetWt.Text = ""
        txtRate.Text = ""
    End Function

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        deleteData()
    End Sub

    Public Function deleteData() As Boolean
        ' Same guard order as updateInvoice: empty grid, then empty invoice number, then no
        ' selection, then confirmation.
        If (listviewInvoice.Items.Count = 0) Then
            MsgBox("There are no any record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
        ElseIf (cmbInvoiceNo.Text = Nothing) Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
        ElseIf (listviewInvoice.SelectedIndices.Count = 0) Then
            MsgBox("Please select a record to delete!", MsgBoxStyle.Exclamation, "No selection")
        ElseIf (MsgBox("Are you sure to delete record", vbYesNo) = vbNo) Then
            Exit Function
        Else
            Try
                ' Matches on invoiceno plus the same eight grid values the update compares, so
                ' every row in the list that shares these eight values is deleted.
                Dim query As String = "delete from invoice where invoiceno=@invoiceno and NoOfPcs=@NoOfPcs and NoOfBale=@NoOfBale and Area=@Area and Amount=@Amount and ByrCode=@ByrCode and OrderNo=@OrderNo and Gwgt=@Gwgt and Nwgt=@Nwgt "
                Dim cmd As MySqlCommand = New MySqlCommand(query, con)
                cmd.Parameters.AddWithValue("@invoiceno", cmbInvoiceNo.Text)
                ' Values come from grid row i, so the text boxes play no part in choosing the rows
                ' to delete.
                cmd.Parameters.AddWithValue("@NoOfPcs", listviewInvoice.Items(i).Text)
                cmd.Parameters.AddWithValue("@NoOfBale", listviewInvoice.Items(i).SubItems(1).Text)
                cmd.Parameters.AddWithValue("@Area", listviewInvoice.Items(i).SubItems(2).Text)
                cmd.Parameters.AddWithValue("@Amount", listviewInvoice.Items(i).SubItems(3).Text)
                cmd.Parameters.AddWithValue("@ByrCode", listviewInvoice.Items(i).SubItems(4).Text)
                cmd.Parameters.AddWithValue("@OrderNo", listviewInvoice.Items(i).SubItems(5).Text)
                cmd.Parameters.AddWithValue("@Gwgt", listviewInvoice.Items(i).SubItems(6).Text)
                cmd.Parameters.AddWithValue("@Nwgt", listviewInvoice.Items(i).SubItems(7).Text)
                cmd.ExecuteNonQuery()
                ' The reload clears the grid and its selection, so another delete needs a fresh
                ' selection.
                loaddata_list()
                MsgBox("Record Deleted successfully", vbInformation, "Deleted")
                clear_Data()
            Catch ex As Exception
                MsgBox("Error while Delete data", vbInformation, "Deleted")
            End Try
        End If

    End Function


End Class
