' A form for buyer shipping templates. On load it fills the buyer-code combo box with the distinct
' codes from the buyer table. Choosing a code copies the matching BuyerTemplates row into fourteen
' text boxes. Saving inserts a new row only when that code has no template yet. Every method runs
' its commands on the shared connection con and closes its reader before anything else uses that
' connection.
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components

Public Class ShipingDetail   
    Private Sub ShipingDetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        loadBuyerCode()
    End Sub


    ''' <summary>
    ''' Each code is appended both as a list item and as an autocomplete entry. Nothing is cleared
    ''' first, so a second call would list every code twice. Errors only show a message box, and the
    ''' function returns False because nothing is assigned to its result.
    ''' </summary>
    Function loadBuyerCode() As Boolean
        Dim dtr As MySqlDataReader = Nothing
        Dim query As String = "select distinct(bcode) from buyer"
        Dim cmd As New MySqlCommand(query, con)
        Try
            dtr = cmd.ExecuteReader
            Do While dtr.Read
                cmbBuyerCode.Items.Add(dtr.GetString(0))
                cmbBuyerCode.AutoCompleteCustomSource.Add(dtr.GetString(0))
            Loop
            dtr.Close()
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, "Error")
        Finally
            ' The Finally also closes the reader when Read or Add throws, so con is free for the
            ' next command.
            If dtr IsNot Nothing Then dtr.Close()
        End Try
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' This is a check-then-insert: the code in the combo text is looked up first, and the insert
    ''' runs only if no template uses it.
    ''' </summary>
    Private Sub btnSaveBuyerInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveBuyerInfo.Click
        Dim dtr As MySqlDataReader = Nothing
        Dim query As String = "select BuyerCode from BuyerTemplates where Buyercode=@code"
        Dim cmd As New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@code", cmbBuyerCode.Text)
        Try
            dtr = cmd.ExecuteReader
            ' flag stays True only when the query returns zero rows. For example, if code B1
            ' already has a template, one Read succeeds, flag becomes False, and nothing is
            ' inserted.
            Dim flag As Boolean = True
            While dtr.Read
                flag = False
            End While
            ' The reader must be closed before the insert runs, because a MySQL connection allows
            ' only one open reader at a time.
            dtr.Close()
            If flag = True Then
                ' The insert lists no column names, so values go into the table columns by
                ' position. p0 to p14 must stay in the column order that lod_buyer_data reads back
                ' as indexes 0 to 14.
                query = "insert into BuyerTemplates values(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14)"
                Dim _cmd As New MySqlCommand(query, con)
                _cmd.Parameters.AddWithValue("@p0", cmbBuyerCode.Text)
                _cmd.Parameters.AddWithValue("@p1", txtExporter.Text)
                _cmd.Parameters.AddWithValue("@p2", txtBuyerIfOther.Text)
                _cmd.Parameters.AddWithValue("@p3", txtConsignee.Text)
                _cmd.Parameters.AddWithValue("@p4", txtExporterRef.Text)
                _cmd.Parameters.AddWithValue("@p5", txtNotifyAddress.Text)
                _cmd.Parameters.AddWithValue("@p6", txtPreCarriageBy.Text)
                _cmd.Parameters.AddWithValue("@p7", txtPlaceOfReceipt.Text)
                _cmd.Parameters.AddWithValue("@p8", txtCountryOfOrgin.Text)
                _cmd.Parameters.AddWithValue("@p9", txtCountryOfFinal.Text)
                _cmd.Parameters.AddWithValue("@p10", txtvesselfilghtno.Text)
                _cmd.Parameters.AddWithValue("@p11", txtportofloading.Text)
                _cmd.Parameters.AddWithValue("@p12", txtportofdischarge.Text)
                _cmd.Parameters.AddWithValue("@p13", txtfinaldestination.Text)
                _cmd.Parameters.AddWithValue("@p14", txtTermOfPayment.Text)
                _cmd.ExecuteNonQuery()
                MsgBox("Successfully Saved", vbInformation + vbOKOnly, "Saved")
                ' After a successful save the form is emptied, including the code, ready for the
                ' next buyer.
                clearData()
            Else
                ' Exit Sub inside the Try still runs the Finally block.
                MsgBox("Please choose other Buyer code", vbExclamation + vbOKOnly, "Save Error!")
                Exit Sub
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, "Save Error!")
        Finally
            If dtr IsNot Nothing Then dtr.Close()
        End Try
    End Sub

    Private Sub cmbBuyerCode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBuyerCode.SelectedIndexChanged
        lod_buyer_data()
    End Sub

    Function clearData() As Boolean
        cmbBuyerCode.Text = ""
        txtBuyerIfOther.Text = ""
        txtConsignee.Text = ""
        txtCountryOfFinal.Text = ""
        txtCountryOfOrgin.Text = ""
        txtExporter.Text = ""
        txtExporterRef.Text = ""
        txtNotifyAddress.Text = ""
        txtPlaceOfReceipt.Text = ""
        txtportofdischarge.Text = ""
        txtportofloading.Text = ""
        txtPreCarriageBy.Text = ""
        txtTermOfPayment.Text = ""
        txtvesselfilghtno.Text = ""
        txtfinaldestination.Text = ""
    End Function

    ''' <summary>
    ''' Values are read by column index, not by name. Index 0 is the code and is skipped. A NULL in
    ''' any column makes GetString throw, and the Catch only reports it, so the boxes filled before
    ''' that column keep their new values.
    ''' </summary>
    Function lod_buyer_data()
        Dim dtr As MySqlDataReader = Nothing
        Dim query As String = "select * from BuyerTemplates where Buyercode=@code"
        Dim cmd As New MySqlCommand(query, con)
        cmd.Parameters.AddWithValue("@code", cmbBuyerCode.Text)
        Try
            dtr = cmd.ExecuteReader
            If dtr.HasRows = True Then
                ' If more than one row matched, the last row read wins. The save handler's
                ' existence check is what normally keeps this to one row.
                While dtr.Read
                    txtExporter.Text = dtr.GetString(1)
                    txtBuyerIfOther.Text = dtr.GetString(2)
                    txtConsignee.Text = dtr.GetString(3)
                    txtExporterRef.Text = dtr.GetString(4)
                    txtNotifyAddress.Text = dtr.GetString(5)
                    txtPreCarriageBy.Text = dtr.GetString(6)
                    txtPlaceOfReceipt.Text = dtr.GetString(7)
                    txtCountryOfOrgin.Text = dtr.GetString(8)
                    txtCountryOfFinal.Text = dtr.GetString(9)
                    txtvesselfilghtno.Text = dtr.GetString(10)
                    txtportofloading.Text = dtr.GetString(11)
                    txtportofdischarge.Text = dtr.GetString(12)
                    txtfinaldestination.Text = dtr.GetString(13)
                    txtTermOfPayment.Text = dtr.GetString(14)
                End While
                dtr.Close()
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
                ' The message appears after the fields are cleared, so the form is already blank
                ' when the user sees it.
                MsgBox("Buyer Detail is NOT Available", vbExclamation + vbOKOnly, "Data Not Found!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, vbExclamation + vbOKOnly, "Error")
        Finally
            ' This also covers the paths that throw before the Close inside the If block.
            If dtr IsNot Nothing Then dtr.Close()
        End Try
    End Function

End Class
