' Edits and deletes carpet purchase records for the challan chosen in cmbchallan, and keeps the
' purchase table in step with the finishedstock, tempstock, rawstock and carpetno tables. The
' full-record update and the deletes find the current row through ListView1 item ind and take new
' values from the form's text boxes. The single-field editors match on cmbchallan and other text
' boxes instead. Every change runs as parameterised MySQL commands on the shared connection con.
' The field editors close this form on success and open a fresh modal instance, while the update
' and deletes refresh the list in place through show_Datalist1.
Imports MySql.Data.MySqlClient

Partial Public Class Editpurchasecarpet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the text box values over the selected list row in purchase, then copies the
    ''' stock-relevant subset into finishedstock and tempstock, asking for confirmation first.
    ''' </summary>
    Function update_Finished_Temp() As Boolean
        ' Answering No leaves through Exit Function, so the caller gets the Boolean default False;
        ' no path here assigns a return value.
        If MsgBox("Are you sure to update Finished and Temporary Stock data", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Function
        Try
            ' The WHERE clause matches on the row's old date, bale, osno, supplier and quality
            ' plus the challan, but not on design, size or colour. For example, if two purchase
            ' rows in challan 7 share bale 12, osno 5, supplier s, quality q and the same date,
            ' both receive the new values.
            Dim q As String = "update purchase set osno=@osno,dat=@dat,sid=@sid,quality=@quality,design=@design,siz=@siz,color=@color,rate=@rate,len=@len,remarks=@remarks where challan=@challan and baleno=@oldbaleno and osno=@oldosno and dat=@olddat and sid=@oldsid and quality=@oldquality"
            Dim cmd As New MySqlCommand(q, con)
            cmd.Parameters.AddWithValue("@osno", txtosno.Text)
            cmd.Parameters.AddWithValue("@dat", txtdat.Text)
            cmd.Parameters.AddWithValue("@sid", txtsid.Text)
            cmd.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd.Parameters.AddWithValue("@siz", txtsiz.Text)
            cmd.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd.Parameters.AddWithValue("@rate", txtrate.Text)
            cmd.Parameters.AddWithValue("@len", txtlen.Text)
            ' The remarks column is filled from txtpenalty, and the same source feeds remarks in
            ' both stock updates below.
            cmd.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            ' ListView1 columns are read as Text = date, 1 = baleno, 2 = osno, 3 = sid, 4 =
            ' quality, 5 = design (and 6 = siz, 7 = color in the deletes). They must be read
            ' before show_Datalist1 reloads the list.
            cmd.Parameters.AddWithValue("@oldbaleno", ListView1.Items(ind).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@oldosno", ListView1.Items(ind).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@olddat", ListView1.Items(ind).Text)
            cmd.Parameters.AddWithValue("@oldsid", ListView1.Items(ind).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@oldquality", ListView1.Items(ind).SubItems(4).Text)
            ' Each ExecuteNonQuery runs as soon as it is reached, so if a later statement throws,
            ' this purchase update has already been executed and only the generic error box tells
            ' the user.
            cmd.ExecuteNonQuery()

            ' Stock rows carry no challan, date or supplier in this match: they are found by old
            ' bale, osno, quality and design. Rate and date are not written to the stock tables.
            Dim qf As String = "update finishedstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@oldbaleno and osno=@oldosno and quality=@oldquality and design=@olddesign"
            Dim cmdf As New MySqlCommand(qf, con)
            cmdf.Parameters.AddWithValue("@osno", txtosno.Text)
            cmdf.Parameters.AddWithValue("@quality", txtquality.Text)
            cmdf.Parameters.AddWithValue("@design", txtdesign.Text)
            cmdf.Parameters.AddWithValue("@siz", txtsiz.Text)
            cmdf.Parameters.AddWithValue("@color", txtcolor.Text)
            cmdf.Parameters.AddWithValue("@len", txtlen.Text)
            cmdf.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            cmdf.Parameters.AddWithValue("@oldbaleno", ListView1.Items(ind).SubItems(1).Text)
            cmdf.Parameters.AddWithValue("@oldosno", ListView1.Items(ind).SubItems(2).Text)
            cmdf.Parameters.AddWithValue("@oldquality", ListView1.Items(ind).SubItems(4).Text)
            cmdf.Parameters.AddWithValue("@olddesign", ListView1.Items(ind).SubItems(5).Text)
            cmdf.ExecuteNonQuery()

            ' tempstock gets exactly the same keys and new values as finishedstock, so the two
            ' stock tables stay aligned for this bale.
            Dim q4 As String = "update tempstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@oldbaleno and osno=@oldosno and quality=@oldquality and design=@olddesign"
            Dim cmd4 As New MySqlCommand(q4, con)
            cmd4.Parameters.AddWithValue("@osno", txtosno.Text)
            cmd4.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd4.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd4.Parameters.AddWithValue("@siz", txtsiz.Text)
            cmd4.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd4.Parameters.AddWithValue("@len", txtlen.Text)
            cmd4.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            cmd4.Parameters.AddWithValue("@oldbaleno", ListView1.Items(ind).SubItems(1).Text)
            cmd4.Parameters.AddWithValue("@oldosno", ListView1.Items(ind).SubItems(2).Text)
            cmd4.Parameters.AddWithValue("@oldquality", ListView1.Items(ind).SubItems(4).Text)
            cmd4.Parameters.AddWithValue("@olddesign", ListView1.Items(ind).SubItems(5).Text)
            cmd4.ExecuteNonQuery()

            ' The list is reloaded only after all three tables are written, so it shows the new
            ' values. After the reload, ind may no longer refer to the same record.
            show_Datalist1()
            MsgBox("Data updated successfully", MsgBoxStyle.Information, "Updated")

        Catch ex As Exception
            ' The exception itself is discarded; the message does not say which of the three
            ' statements failed.
            MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' The Save button on the edit panel only delegates to save_data.
    ''' </summary>
    Private Sub btnpanelSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnpanelSave.Click
        save_data()
    End Sub

    ''' <summary>
    ''' Moves the records of one osno under the current challan to the bill number typed in
    ''' TextBox1. It needs both TextBox1 and txtosno filled.
    ''' </summary>
    Sub edit_billno()
        If TextBox1.Text = "" Then
            MsgBox("Enter new Bill No.")
            TextBox1.Focus()
            Exit Sub
        End If
        If txtosno.Text = "" Then
            MsgBox("Please select osno from the list.")
            txtosno.Focus()
            Exit Sub
        End If
        Try
            ' Only purchase rows change here; no stock table is touched, and every row of that
            ' challan with the given osno moves together.
            Dim qry As String = "update purchase set challan=@newchallan  where challan=@challan and osno=@osno"
            Dim cmd As New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@newchallan", TextBox1.Text)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@osno", txtosno.Text)
            cmd.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Bill No Updated.")
            ' The form closes itself and opens a new instance so the data is reloaded. ShowDialog
            ' blocks until that new instance is closed, so obj.Focus runs only afterwards.
            Me.Close()
            Dim obj As New Editpurchasecarpet
            obj.ShowDialog()
            obj.Focus()
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try

    End Sub


    ''' <summary>
    ''' Sets the CUT and LOOP weaving rates for one quality. The rates go first to all purchase rows
    ''' of the challan and then to the matching finishedstock rows.
    ''' </summary>
    Sub edit_rat()
        If txtrtcut.Text = "" Then
            MsgBox("Enter New CUT Rate.")
            txtrtcut.Focus()
            Exit Sub
        End If
        If txtrtlp.Text = "" Then
            MsgBox("Enter New LOOP Rate.")
            txtrtlp.Focus()
            Exit Sub
        End If
        If cmbchallan.Text = "" Then
            MsgBox("Please select Challan No.")
            cmbchallan.Focus()
            Exit Sub
        End If
        Try
            ' CUT rate is stored in remarks and LOOP rate in yearcod. The match is challan plus
            ' quality only, so in challan 7 every osno with quality q receives both rates at once.
            Dim qry As String = "update purchase set remarks=@remarks,yearcod=@yearcod  where challan=@challan and quality=@quality"
            Dim cmd As New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@remarks", txtrtcut.Text)
            cmd.Parameters.AddWithValue("@yearcod", txtrtlp.Text)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd.ExecuteNonQuery()
            MsgBox("Weaving Rate Updated.")

        Catch ex As Exception
            ' Exit Sub on failure keeps the finishedstock update and the form reload from running
            ' when the purchase update failed.
            MsgBox("Error in Order Editing")
            Exit Sub
        End Try


        Try

            ' In finishedstock the same rates go to remarks and tno, matched by osno, quality and
            ' design. txtosno and txtdesign are not checked for blanks above, so blank boxes match
            ' only rows holding blank values.
            Dim qry As String = "update finishedstock set remarks=@remarks,tno=@tno  where osno=@osno and quality=@quality and design=@design"
            Dim cmd As New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@remarks", txtrtcut.Text)
            cmd.Parameters.AddWithValue("@tno", txtrtlp.Text)
            cmd.Parameters.AddWithValue("@osno", txtosno.Text)
            cmd.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd.ExecuteNonQuery()

        Catch ex As Exception
            MsgBox("Error in stock Editing")
            Exit Sub
        End Try
        ' The reload is reached only when both updates succeeded; either failure has already
        ' exited.
        Me.Close()
        Dim obj As New Editpurchasecarpet
        obj.ShowDialog()
        obj.Focus()
    End Sub

    ''' <summary>
    ''' Replaces the date of one osno's rows under the selected challan with the text in TextBox2.
    ''' The text is passed to MySQL as typed, without parsing here.
    ''' </summary>
    Sub edit_Date()
        If TextBox2.Text = "" Then
            MsgBox("Please Enter new Date.")
            TextBox2.Focus()
            Exit Sub
        End If
        If cmbchallan.Text = "" Then
            MsgBox("Please Select Bill No.")
            cmbchallan.Focus()
            Exit Sub
        End If
        If txtosno.Text = "" Then
            MsgBox("Please select osno from the list.")
            txtosno.Focus()
            Exit Sub
        End If
        Try
            ' Every purchase row of the challan with that osno gets the new date; stock tables
            ' keep no date in this file's queries.
            Dim qry As String = "update purchase set dat=@dat  where challan=@challan and osno=@osno"
            Dim cmd As New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@dat", TextBox2.Text)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@osno", txtosno.Text)
            cmd.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Date Updated.")
            Me.Close()
            Dim obj As New Editpurchasecarpet
            obj.ShowDialog()
            obj.Focus()
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try


    End Sub

    ''' <summary>
    ''' Renames a supplier inside one challan. The supplier is picked in cmbnam, and the new name is
    ''' typed in txtnewnam.
    ''' </summary>
    Sub edit_nam()
        If txtnewnam.Text = "" Then
            MsgBox("Please Enter new Name.")
            txtnewnam.Focus()
            Exit Sub
        End If
        If cmbchallan.Text = "" Then
            MsgBox("Please Select Challan No.")
            cmbchallan.Focus()
            Exit Sub
        End If
        If cmbnam.Text = "" Then
            MsgBox("Please select Name ")
            cmbnam.Focus()
            Exit Sub
        End If
        Try
            ' sid is matched against cmbnam's text, so all rows of that supplier under the challan
            ' change together, whatever their osno.
            Dim qry As String = "update purchase set sid=@newsid  where challan=@challan and sid =@sid"
            Dim cmd As New MySqlCommand(qry, con)
            cmd.Parameters.AddWithValue("@newsid", txtnewnam.Text)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
            cmd.ExecuteNonQuery()
            TextBox1.Text = ""
            MsgBox("Name Updated.")
            Me.Close()
            Dim obj As New Editpurchasecarpet
            obj.ShowDialog()
            obj.Focus()
        Catch ex As Exception
            MsgBox("Error in Editing")
        End Try


    End Sub

    ''' <summary>
    ''' Validates before offering the delete-type panel; no rows are removed by this handler itself.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If ListView1.Items.Count = 0 Then
            MsgBox("There are no data for Delete!", MsgBoxStyle.Exclamation, "No any data")
        ElseIf txtdat.Text = Nothing Or txtcarpno.Text = Nothing Or txtsid.Text = Nothing Or _
            txtquality.Text = Nothing Or txtdesign.Text = Nothing Then
            ' In Visual Basic a String compared with Nothing is True for an empty string as well,
            ' so these checks reject blank text boxes.
            MsgBox("There are blank some fields!", MsgBoxStyle.Exclamation, "Blank fields")
        Else
            ' The panel opens at a fixed position, and the actual delete waits for the choice made
            ' in it.
            Paneldeletetype.Location = New Point(258, 49)
            Paneldeletetype.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Clearing all four boxes here means the next opening of the panel starts with nothing
    ''' selected.
    ''' </summary>
    Private Sub btnpaneldelcalcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnpaneldelcalcel.Click
        Paneldeletetype.Visible = False
        chkdelall.Checked = False
        chkdelraw.Checked = False
        chkdelfinished.Checked = False
        chkdeltemp.Checked = False
    End Sub

    ''' <summary>
    ''' Turns the four checkboxes into one delete routine, then clears the boxes.
    ''' </summary>
    Function Delete_data() As Boolean
        ' This test comes first, so ticking only chkdelall still shows the no-fields message. The
        ' all option counts only when at least one of the other three is also ticked.
        If chkdelfinished.Checked = False And chkdeltemp.Checked = False And chkdelraw.Checked = False Then
            MsgBox("There are no any fields checked!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        ElseIf chkdelall.Checked = True Then
            Delete_All()
        ElseIf chkdelfinished.Checked = True And chkdelraw.Checked = True And chkdeltemp.Checked = True Then
            Delete_All()
        ElseIf chkdelraw.Checked = True And chkdelfinished.Checked = True Then
            delete_Raw_Finished()
        ElseIf chkdelraw.Checked = True And chkdeltemp.Checked = True Then
            delete_Raw_Temp()
        ElseIf chkdelfinished.Checked = True And chkdeltemp.Checked = True Then
            Delete_Finished_Temp()
        ElseIf chkdelfinished.Checked = True Then
            Delete_Finished()
        ElseIf chkdeltemp.Checked = True Then
            Delete_Temp()
        ElseIf chkdelraw.Checked = True Then
            Delete_Raw()
        End If
        ' The reset runs for every dispatched choice, but not after the early exit, which leaves
        ' the boxes as the user set them.
        chkdelall.Checked = False
        chkdelraw.Checked = False
        chkdelfinished.Checked = False
        chkdeltemp.Checked = False
        ' The 0 is converted to the Boolean False, so callers see False whether or not a delete
        ' ran.
        Return 0
    End Function

    ''' <summary>
    ''' Removes the selected record from purchase, tempstock, rawstock and finishedstock, and its
    ''' number from carpetno, after confirmation.
    ''' </summary>
    Function Delete_All() As Boolean
        If MsgBox("Are you sure to Delete All Stock data", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Function
        Try
            ' The purchase row is matched on the challan and on date, bale, osno, supplier,
            ' quality, design and colour from the list row.
            Dim q As String = "delete from purchase where challan=@challan and baleno=@baleno and osno=@osno and dat=@dat and sid=@sid and quality=@quality and design=@design and color=@color"
            Dim cmd As New MySqlCommand(q, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@dat", ListView1.Items(ind).Text)
            cmd.Parameters.AddWithValue("@sid", ListView1.Items(ind).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd.ExecuteNonQuery()

            ' The stock tables are matched on bale, osno, quality, design, colour and size
            ' instead, using column 6 for size.
            Dim qt As String = "delete from tempstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "
            Dim cmdt As New MySqlCommand(qt, con)
            cmdt.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmdt.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmdt.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmdt.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmdt.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmdt.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmdt.ExecuteNonQuery()

            Dim qr As String = "delete from rawstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "
            Dim cmdr As New MySqlCommand(qr, con)
            cmdr.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmdr.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmdr.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmdr.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmdr.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmdr.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmdr.ExecuteNonQuery()

            Dim qf As String = "delete from finishedstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "
            Dim cmdf As New MySqlCommand(qf, con)
            cmdf.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmdf.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmdf.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmdf.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmdf.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmdf.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmdf.ExecuteNonQuery()

            ' The carpetno row is found by the bale column of the list (subitem 1), so that table
            ' is keyed by the same value.
            Dim qs As String = "delete from carpetno where carpetno=@carpetno"
            Dim cms As New MySqlCommand(qs, con)
            cms.Parameters.AddWithValue("@carpetno", ListView1.Items(ind).SubItems(1).Text)
            cms.ExecuteNonQuery()

            ' Reloading after all deletes lets the list drop the removed row.
            show_Datalist1()
            MsgBox("Data Deleted successfully", MsgBoxStyle.Information, "Deleted")

        Catch ex As Exception
            MsgBox("Error while Deleting data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Does the same as Delete_All, but leaves tempstock untouched, so a copy of the bale can
    ''' remain in temporary stock.
    ''' </summary>
    Function delete_Raw_Finished() As Boolean
        If MsgBox("Are you sure to Delete Raw and Finished Stock data", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then Exit Function
        Try
            Dim q As String = "delete from purchase where challan=@challan and baleno=@baleno and osno=@osno and dat=@dat and sid=@sid and quality=@quality and design=@design and color=@color"
            Dim cmd As New MySqlCommand(q, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@dat", ListView1.Items(ind).Text)
            cmd.Parameters.AddWithValue("@sid", ListView1.Items(ind).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd.ExecuteNonQuery()

            ' Raw stock uses the same six-column match as in Delete_All.
            Dim qr As String = "delete from rawstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "
            Dim cmdr As New MySqlCommand(qr, con)
            cmdr.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmdr.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmdr.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmdr.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmdr.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmdr.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmdr.ExecuteNonQuery()

            Dim qf As String = "delete from finishedstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "
            Dim cmdf As New MySqlCommand(qf, con)
            cmdf.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmdf.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmdf.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmdf.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmdf.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmdf.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmdf.ExecuteNonQuery()

            ' The carpet number is removed here as well, even though tempstock rows for the bale
            ' may still exist.
            Dim qs As String = "delete from carpetno where carpetno=@carpetno"
            Dim cms As New MySqlCommand(qs, con)
            cms.Parameters.AddWithValue("@carpetno", ListView1.Items(ind).SubItems(1).Text)
            cms.ExecuteNonQuery()

            show_Datalist1()
            MsgBox("Data Deleted successfully", MsgBoxStyle.Information, "Deleted")

        Catch ex As Exception
            MsgBox("Error while Deleting data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function



End Class
