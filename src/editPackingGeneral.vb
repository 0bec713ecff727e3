' Lets a user browse, edit and delete the packinggeneral rows that share one packing list number,
' through the shared MySQL connection con. On load the combo box gets the distinct packing list
' numbers. Button1 reads the matching rows into listviewGeneral, and selecting a row copies its
' columns into the text boxes. Update and delete find the database row by the packing list number
' plus the first five values of the selected list row. They then reload the list through
' loaddata_list and blank the edit boxes.
Imports MySql.Data.MySqlClient
Public Class editPackingGeneral
    ''' <summary>
    ''' Set by the For Each in listviewGeneral_SelectedIndexChanged, so it holds the last selected
    ''' row position; update and delete use it to find the row. It starts at 0, but update and
    ''' delete require a current selection before using it.
    ''' </summary>
    Dim index As ListView.SelectedIndexCollection
    ''' <summary>
    ''' The old key values in update and delete come from the list row at this position, while the
    ''' new values come from the text boxes, so editing the boxes never changes which database row
    ''' is matched.
    ''' </summary>
    Dim i As Integer
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' In VB string comparison Nothing equals the empty string, so an empty combo text stops
        ' the search here.
        If cmbPackingListNo.Text = Nothing Then
            MsgBox("Please enter Packing List no, name")
            Exit Sub
        End If

        ' count follows the position of the item just added, which lines up with Items only
        ' because the list is cleared first; for example the third row read is filled through
        ' Items(2).
        Dim count As Integer = 0
        listviewGeneral.Items.Clear()
        Dim selectQry As String = "select * from packinggeneral where PackingListNo=@PackingListNo"
        Dim seleccmd As New MySqlCommand(selectQry, con)
        seleccmd.Parameters.AddWithValue("@PackingListNo", cmbPackingListNo.Text)
        Dim readerq As MySqlDataReader = seleccmd.ExecuteReader
        Try
            While readerq.Read
                ' Reader column 0 is not shown: columns 1 to 8 become the item text and subitems 1
                ' to 7, so SubItems(n) holds reader column n+1.
                listviewGeneral.Items.Add(readerq.GetString(1))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(2))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(3))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(4))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(5))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(6))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(7))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(8))
                ' As in loaddata_list, column 9 is read separately so a failure there still keeps
                ' the row, with eight subitems.
                Try
                    listviewGeneral.Items(count).SubItems.Add(readerq.GetString(9))
                Catch ex As Exception
                End Try
                count += 1
            End While
            ' The reader is closed on both paths so the next command can run on con, since a MySQL
            ' connection allows one open reader at a time; a read error keeps the rows already
            ' added and drops the rest.
            readerq.Close()
        Catch ex As Exception
            readerq.Close()

        End Try

    End Sub

    Private Sub editPackingGeneral_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo list is built only here, so it reflects the table as it was when the form
        ' opened.
        loadPackingListNo()
    End Sub
    Function loadPackingListNo() As Boolean
        ' Any error leaves the combo partly or wholly empty and shows a message.
        Dim readerq As MySqlDataReader = Nothing
        Try
            cmbPackingListNo.Items.Clear()
            Dim selectQry As String = "select distinct(PackingListNo) from packinggeneral"
            Dim seleccmd As New MySqlCommand(selectQry, con)
            readerq = seleccmd.ExecuteReader
            While readerq.Read
                cmbPackingListNo.Items.Add(readerq.GetString(0))
                ' Filling the autocomplete source as well makes typing in the combo suggest
                ' existing packing list numbers.
                cmbPackingListNo.AutoCompleteCustomSource.Add(readerq.GetString(0))
            End While
            readerq.Close()
        Catch ex As Exception
            If readerq IsNot Nothing Then readerq.Close()
            MsgBox("Error while loading Packing List no", MsgBoxStyle.Exclamation, "Error")
        End Try
    End Function

    Private Sub listviewGeneral_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listviewGeneral.SelectedIndexChanged
        ' When the selection is cleared SelectedIndices is empty, so the loop body does not run
        ' and the boxes keep their last values; with several rows selected the boxes end up
        ' holding the last one.
        index = listviewGeneral.SelectedIndices
        For Each i In index

            txtInvoiceNo.Text = listviewGeneral.Items(i).Text
            txtOrderSheetNo.Text = listviewGeneral.Items(i).SubItems(1).Text
            txtPackingDate.Text = listviewGeneral.Items(i).SubItems(2).Text
            txtOrderDate.Text = listviewGeneral.Items(i).SubItems(3).Text
            txtLengthType.Text = listviewGeneral.Items(i).SubItems(4).Text
            txtFOB.Text = listviewGeneral.Items(i).SubItems(5).Text
            txtEURO.Text = listviewGeneral.Items(i).SubItems(6).Text
            txtCreateP.Text = listviewGeneral.Items(i).SubItems(7).Text

            ' A row whose column 9 failed to load has subitems only up to index 7, so SubItems(8)
            ' throws and the rate box is blanked instead of keeping an older value.
            Try
                txtcurrat.Text = listviewGeneral.Items(i).SubItems(8).Text
            Catch ex As Exception
                txtcurrat.Text = ""
            End Try

        Next
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        updatePackingGeneral()
    End Sub
    Function updatePackingGeneral() As Boolean

        ' The checks run in order: empty list, empty packing list number, then no selection. A
        ' selection means the selection handler has run, so i points at a row in the current list.
        If listviewGeneral.Items.Count = 0 Then
            MsgBox("There are no any record to update!", MsgBoxStyle.Exclamation, "Blank fileds")
            Exit Function
        ElseIf (cmbPackingListNo.Text = Nothing) Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Exit Function
        ElseIf listviewGeneral.SelectedIndices.Count = 0 Then
            MsgBox("Please select a record to update!", MsgBoxStyle.Exclamation, "No selection")
            Exit Function
        Else
            ' MsgBox returns a MsgBoxResult, held here as an Integer; any answer other than No,
            ' which here can only be Yes, goes on to the update.
            Dim chk As Integer = MsgBox("Are you sure to update record", MsgBoxStyle.YesNo)
            If chk = MsgBoxResult.No Then
                Exit Function
            End If

            Try
                ' The WHERE clause matches six values: the packing list number and five old
                ' columns. Every table row that shares all six is updated together, while FOB,
                ' EURO, CreateP and currate play no part in the match.
                Dim updtqyr As String = "update packinggeneral set InvoiceNo=@InvoiceNo,OrderSheetNo=@OrderSheetNo,PackingDate=@PackingDate,OrderDate=@OrderDate,LengthType=@LengthType,FOB=@FOB,EURO=@EURO,CreateP=@CreateP,currate =@currate where PackingListNo=@PackingListNo and InvoiceNo=@oldInvoiceNo and OrderSheetNo=@oldOrderSheetNo and PackingDate=@oldPackingDate and OrderDate=@oldOrderDate and LengthType=@oldLengthType"
                Dim updtcmd As New MySqlCommand(updtqyr, con)
                updtcmd.Parameters.AddWithValue("@InvoiceNo", txtInvoiceNo.Text)
                updtcmd.Parameters.AddWithValue("@OrderSheetNo", txtOrderSheetNo.Text)
                updtcmd.Parameters.AddWithValue("@PackingDate", txtPackingDate.Text)
                updtcmd.Parameters.AddWithValue("@OrderDate", txtOrderDate.Text)
                updtcmd.Parameters.AddWithValue("@LengthType", txtLengthType.Text)
                updtcmd.Parameters.AddWithValue("@FOB", txtFOB.Text)
                updtcmd.Parameters.AddWithValue("@EURO", txtEURO.Text)
                updtcmd.Parameters.AddWithValue("@CreateP", txtCreateP.Text)
                ' currate takes the rate box as it stands, which is empty when the selected row
                ' had no column 9.
                updtcmd.Parameters.AddWithValue("@currate", txtcurrat.Text)
                updtcmd.Parameters.AddWithValue("@PackingListNo", cmbPackingListNo.Text)
                ' SubItems(1) to SubItems(4) hold the same columns that the selection handler
                ' copies into txtOrderSheetNo, txtPackingDate, txtOrderDate and txtLengthType, in
                ' that order.
                updtcmd.Parameters.AddWithValue("@oldInvoiceNo", listviewGeneral.Items(i).Text)
                updtcmd.Parameters.AddWithValue("@oldOrderSheetNo", listviewGeneral.Items(i).SubItems(1).Text)
                updtcmd.Parameters.AddWithValue("@oldPackingDate", listviewGeneral.Items(i).SubItems(2).Text)
                updtcmd.Parameters.AddWithValue("@oldOrderDate", listviewGeneral.Items(i).SubItems(3).Text)
                updtcmd.Parameters.AddWithValue("@oldLengthType", listviewGeneral.Items(i).SubItems(4).Text)
                updtcmd.ExecuteNonQuery()
                ' Reloading rebuilds the list from the database, so the edited values show and the
                ' old selection is gone before clear_Data blanks the boxes.
                loaddata_list()
                MsgBox("Record updated successfully", MsgBoxStyle.Information, "Updated")
                clear_Data()
            Catch ex As Exception
                ' Failures in the reload land here too, after ExecuteNonQuery has already run, so
                ' the message can appear for a change that was written.
                MsgBox("Error while update data", MsgBoxStyle.Information, "Updated")
            End Try
        End If
    End Function
    ''' <summary>
    ''' Same read as Button1_Click but without the empty-text check; it uses whatever packing list
    ''' number is in the combo at call time.
    ''' </summary>
    Function loaddata_list() As Boolean
        Dim count As Integer = 0
        listviewGeneral.Items.Clear()
        Dim selectQry As String = "select * from packinggeneral where PackingListNo=@PackingListNo"

        Dim seleccmd As New MySqlCommand(selectQry, con)
        seleccmd.Parameters.AddWithValue("@PackingListNo", cmbPackingListNo.Text)
        Dim readerq As MySqlDataReader = seleccmd.ExecuteReader

        Try
            While readerq.Read
                listviewGeneral.Items.Add(readerq.GetString(1))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(2))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(3))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(4))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(5))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(6))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(7))
                listviewGeneral.Items(count).SubItems.Add(readerq.GetString(8))
                Try

                    listviewGeneral.Items(count).SubItems.Add(readerq.GetString(9))
                Catch ex As Exception

                End Try

                count += 1
            End While
            readerq.Close()
        Catch ex As Exception
            readerq.Close()
        End Try
    End Function
    ''' <summary>
    ''' Blanks the eight edit boxes; the combo and txtcurrat keep their text.
    ''' </summary>
    Function clear_Data() As Boolean
        txtInvoiceNo.Text = ""
        txtOrderSheetNo.Text = ""
        txtOrderDate.Text = ""
        txtPackingDate.Text = ""
        txtLengthType.Text = ""
        txtFOB.Text = ""
        txtEURO.Text = ""
        txtCreateP.Text = ""
    End Function

    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        deletedata()
    End Sub
    Function deletedata() As Boolean
        ' The same three checks, in the same order, as in updatePackingGeneral.
        If listviewGeneral.Items.Count = 0 Then
            MsgBox("There are no any record to delete!", MsgBoxStyle.Exclamation, "Blank fileds")
            Exit Function
        ElseIf (cmbPackingListNo.Text = Nothing) Then
            MsgBox("There are some blank fields!", MsgBoxStyle.Exclamation, "Blank fileds")
            Exit Function
        ElseIf listviewGeneral.SelectedIndices.Count = 0 Then
            MsgBox("Please select a record to delete!", MsgBoxStyle.Exclamation, "No selection")
            Exit Function
        Else
            Dim chk1 As Integer = MsgBox("Are you sure to delete record", MsgBoxStyle.YesNo)
            If chk1 = MsgBoxResult.No Then
                Exit Function
            End If
            Try

                ' Every row that shares the packing list number and the five leading values of the
                ' selected list row is deleted, so rows that are duplicates in those columns go
                ' together.
                Dim deleteQry As String = "delete from packingGeneral where PackingListNo=@PackingListNo and InvoiceNo=@InvoiceNo and OrderSheetNo=@OrderSheetNo and PackingDate=@PackingDate and OrderDate=@OrderDate and LengthType=@LengthType"
                Dim deletecmd As New MySqlCommand(deleteQry, con)
                deletecmd.Parameters.AddWithValue("@PackingListNo", cmbPackingListNo.Text)
                deletecmd.Parameters.AddWithValue("@InvoiceNo", listviewGeneral.Items(i).Text)
                deletecmd.Parameters.AddWithValue("@OrderSheetNo", listviewGeneral.Items(i).SubItems(1).Text)
                deletecmd.Parameters.AddWithValue("@PackingDate", listviewGeneral.Items(i).SubItems(2).Text)
                deletecmd.Parameters.AddWithValue("@OrderDate", listviewGeneral.Items(i).SubItems(3).Text)
                deletecmd.Parameters.AddWithValue("@LengthType", listviewGeneral.Items(i).SubItems(4).Text)
                deletecmd.ExecuteNonQuery()
                ' The list is reloaded from the database, so the deleted row disappears and the
                ' selection is dropped before the boxes are cleared.
                loaddata_list()
                MsgBox("Record Deleted successfully", MsgBoxStyle.Information, "Deleted")
                clear_Data()
            Catch ex As Exception
                MsgBox("Error while Delete data", MsgBoxStyle.Information, "Deleted")
            End Try
        End If
    End Function
End Class
