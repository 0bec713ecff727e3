' Applies edits from the form to a chosen purchase row and to the matching rows in the
' finishedstock, rawstock and tempstock tables. btnupdate_Click sends single-field edits, chosen
' by CheckBox1 to CheckBox4, to separate routines, and otherwise calls update_Data. save_data
' reads the chkall, chkfinished, chkraw and chktemp boxes and picks one update_ function. Each
' update_ function asks for confirmation, then runs one UPDATE on purchase and one more per chosen
' stock table over the shared connection con. New values come from the text boxes; the old values
' that select rows come from the ListView1 row at index ind.
Imports MySql.Data.MySqlClient

Partial Public Class Editpurchasecarpet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks that a name is entered, then runs at most one single-field edit chosen by the first
    ''' ticked box among CheckBox1 to CheckBox4. Only when none of them is ticked does it fall
    ''' through to update_Data.
    ''' </summary>
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click


        ' The test catches only a truly empty combo text, so a name made only of spaces passes.
        ' The focus moves back to the combo so the user can type at once.
        If cmbnam.Text = "" Then
            MsgBox("Please Enter Name ")
            cmbnam.Focus()
            Exit Sub
        End If


        ' The boxes are tested in a fixed order and the first ticked one wins. For example, with
        ' both CheckBox2 and CheckBox3 ticked, only edit_Date runs and the name edit is skipped.
        If CheckBox1.Checked = True Then

            ' Answering No leaves the form unchanged. The Exit Sub after edit_billno keeps the
            ' click from also reaching update_Data.
            If MsgBox("Are you sure to update Bill No ? ", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Sub
            edit_billno()
            Exit Sub

        ElseIf CheckBox2.Checked = True Then

            ' Same confirm-then-exit pattern as the bill number branch, here for the date edit
            ' only.
            If MsgBox("Are you sure to update Date ? ", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Sub
            edit_Date()
            Exit Sub

        ElseIf CheckBox3.Checked = True Then

            ' Same confirm-then-exit pattern, here for the name edit only.
            If MsgBox("Are you sure to update Name ? ", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Sub
            edit_nam()
            Exit Sub

        ElseIf CheckBox4.Checked = True Then

            ' Same confirm-then-exit pattern, here for the weaving rate edit only.
            If MsgBox("Are you sure to update Weaving Rate ? ", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Sub
            edit_rat()
            Exit Sub


        End If


        ' These two steps run only when none of CheckBox1 to CheckBox4 is ticked. TextBox1 is
        ' cleared before update_Data is called.
        TextBox1.Text = ""

        update_Data()
    End Sub
    ''' <summary>
    ''' Chooses which stock tables to update along with purchase from the four tick boxes. Nothing
    ''' assigns the Boolean result, so every caller receives False whether or not an update ran.
    ''' </summary>
    Public Function save_data() As Boolean


        ' chkall is part of this test. The method stops here with the message only when no box is
        ' ticked.
        If chkfinished.Checked = False And chktemp.Checked = False And chkraw.Checked = False And chkall.Checked = False Then
            MsgBox("There are no any fields chescked!", MsgBoxStyle.Exclamation, "Blank fields")
            Exit Function
        End If


        ' chkall is tested first, so it overrides any mix of the other three boxes.
        If chkall.Checked = True Then
            update_All()
        ElseIf chkfinished.Checked = True And chkraw.Checked = True And chktemp.Checked = True Then
            update_All()
        ElseIf chkraw.Checked = True And chkfinished.Checked = True Then
            update_Raw_Finished()
        ElseIf chkraw.Checked = True And chktemp.Checked = True Then
            update_Raw_Temp()
        ElseIf chkfinished.Checked = True And chktemp.Checked = True Then
            update_Finished_Temp()
        ElseIf chkfinished.Checked = True Then
            update_Finished()
        ElseIf chktemp.Checked = True Then
            update_Temp()
        ElseIf chkraw.Checked = True Then
            update_Raw()
        End If



        ' The three stock boxes are cleared even when the user answered No inside the chosen
        ' update_ function, because those functions return normally in that case. chkall keeps its
        ' state.
        chktemp.Checked = False
        chkfinished.Checked = False
        chkraw.Checked = False
    End Function
    ''' <summary>
    ''' Writes the form values to the selected purchase row and to the matching finishedstock rows,
    ''' then reloads the list. Unlike update_Raw and update_Temp, it also writes weight from Txtamt
    ''' into purchase.
    ''' </summary>
    Public Function update_Finished() As Boolean


        ' Answering No returns before any statement runs, so neither table changes.
        If MsgBox("Are you sure to update Finished Stock data", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Function


        Dim query, query2 As String

        Try
            ' The purchase row is found by the challan combo value plus the bale number and osno
            ' of the selected list row. Date, sid and quality are not part of this match. The new
            ' remarks come from txtpenalty, and the new weight comes from Txtamt.
            query = "update purchase set osno=@osno,dat=@dat,sid=@sid,quality=@quality,design=@design,siz=@siz,color=@color,rate=@rate,len=@len,remarks=@remarks,weight=@weight where challan=@challan and baleno=@wbaleno and osno=@wosno"
            Dim com As New MySqlCommand(query, con)
            com.Parameters.AddWithValue("@osno", txtosno.Text)
            com.Parameters.AddWithValue("@dat", txtdat.Text)
            com.Parameters.AddWithValue("@sid", txtsid.Text)
            com.Parameters.AddWithValue("@quality", txtquality.Text)
            com.Parameters.AddWithValue("@design", txtdesign.Text)
            com.Parameters.AddWithValue("@siz", txtsiz.Text)
            com.Parameters.AddWithValue("@color", txtcolor.Text)
            com.Parameters.AddWithValue("@rate", txtrate.Text)
            com.Parameters.AddWithValue("@len", txtlen.Text)
            com.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com.Parameters.AddWithValue("@weight", Txtamt.Text)
            com.Parameters.AddWithValue("@challan", cmbchallan.Text)
            ' The match values are read from the list row at index ind, so ind must point to an
            ' existing row or indexing throws. That exception is caught below and shown as the
            ' general error.
            com.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com.ExecuteNonQuery()

            ' The stock table holds fewer columns than purchase, so dat, sid, rate and weight are
            ' not written here. Rows are matched on the old bale number, osno, quality and design
            ' from the list row, not on the new values just written to purchase.
            query2 = "update finishedstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@wbaleno and osno=@wosno and quality=@wquality and design=@wdesign"
            Dim com2 As New MySqlCommand(query2, con)
            com2.Parameters.AddWithValue("@osno", txtosno.Text)
            com2.Parameters.AddWithValue("@quality", txtquality.Text)
            com2.Parameters.AddWithValue("@design", txtdesign.Text)
            com2.Parameters.AddWithValue("@siz", txtsiz.Text)
            com2.Parameters.AddWithValue("@color", txtcolor.Text)
            com2.Parameters.AddWithValue("@len", txtlen.Text)
            com2.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com2.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com2.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com2.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com2.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            ' Each statement runs on its own. If this second one throws, the purchase change above
            ' has already been applied.
            com2.ExecuteNonQuery()

            ' show_Datalist1 runs only after every statement has read its old values from
            ' ListView1.Items(ind).
            show_Datalist1()

            MsgBox("Data updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            ' Any exception, from indexing the list or from either statement, ends up here. The
            ' exception detail is not shown to the user.
            MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Writes the form values to purchase and to the matching rawstock rows. The purchase match
    ''' here is narrower than in update_Finished, and weight is not written.
    ''' </summary>
    Public Function update_Raw() As Boolean


        If MsgBox("Are you sure to update Raw Stock data", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Function


        Dim query, query2 As String

        Try
            ' The purchase row must match the challan and the old bale number, osno, date, sid and
            ' quality. A row whose stored date differs from the listed text by so much as its
            ' format is not changed.
            query = "update purchase set osno=@osno,dat=@dat,sid=@sid,quality=@quality,design=@design,siz=@siz,color=@color,rate=@rate,len=@len,remarks=@remarks where challan=@challan and baleno=@wbaleno and osno=@wosno and dat=@wdat and sid=@wsid and quality=@wquality"
            Dim com As New MySqlCommand(query, con)
            com.Parameters.AddWithValue("@osno", txtosno.Text)
            com.Parameters.AddWithValue("@dat", txtdat.Text)
            com.Parameters.AddWithValue("@sid", txtsid.Text)
            com.Parameters.AddWithValue("@quality", txtquality.Text)
            com.Parameters.AddWithValue("@design", txtdesign.Text)
            com.Parameters.AddWithValue("@siz", txtsiz.Text)
            com.Parameters.AddWithValue("@color", txtcolor.Text)
            com.Parameters.AddWithValue("@rate", txtrate.Text)
            com.Parameters.AddWithValue("@len", txtlen.Text)
            com.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com.Parameters.AddWithValue("@challan", cmbchallan.Text)
            com.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            ' The item's own Text is the list's first column, used here as the old date.
            ' SubItems(1) to (5) supply the old bale number, osno, sid, quality and design.
            com.Parameters.AddWithValue("@wdat", ListView1.Items(ind).Text)
            com.Parameters.AddWithValue("@wsid", ListView1.Items(ind).SubItems(3).Text)
            com.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com.ExecuteNonQuery()

            ' rawstock is matched on the same four old values used for the other stock tables:
            ' bale number, osno, quality and design.
            query2 = "update rawstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@wbaleno and osno=@wosno and quality=@wquality and design=@wdesign"
            Dim com2 As New MySqlCommand(query2, con)
            com2.Parameters.AddWithValue("@osno", txtosno.Text)
            com2.Parameters.AddWithValue("@quality", txtquality.Text)
            com2.Parameters.AddWithValue("@design", txtdesign.Text)
            com2.Parameters.AddWithValue("@siz", txtsiz.Text)
            com2.Parameters.AddWithValue("@color", txtcolor.Text)
            com2.Parameters.AddWithValue("@len", txtlen.Text)
            com2.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com2.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com2.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com2.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com2.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            ' If this statement throws, the purchase update above stays applied, and the error
            ' branch below is taken.
            com2.ExecuteNonQuery()


            ' The list is reloaded only after both statements have taken their old values from the
            ' selected row.
            show_Datalist1()

            MsgBox("Data updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Writes the form values to purchase and to the matching tempstock rows. The steps and match
    ''' rules are the same as in update_Raw, only the stock table differs.
    ''' </summary>
    Public Function update_Temp() As Boolean


        If MsgBox("Are you sure to update Temporary Stock data", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Function


        Dim query, query2 As String

        Try

            ' Same narrow purchase match as update_Raw: challan plus the old bale number, osno,
            ' date, sid and quality. Weight is not written.
            query = "update purchase set osno=@osno,dat=@dat,sid=@sid,quality=@quality,design=@design,siz=@siz,color=@color,rate=@rate,len=@len,remarks=@remarks where challan=@challan and baleno=@wbaleno and osno=@wosno and dat=@wdat and sid=@wsid and quality=@wquality"
            Dim com As New MySqlCommand(query, con)
            com.Parameters.AddWithValue("@osno", txtosno.Text)
            com.Parameters.AddWithValue("@dat", txtdat.Text)
            com.Parameters.AddWithValue("@sid", txtsid.Text)
            com.Parameters.AddWithValue("@quality", txtquality.Text)
            com.Parameters.AddWithValue("@design", txtdesign.Text)
            com.Parameters.AddWithValue("@siz", txtsiz.Text)
            com.Parameters.AddWithValue("@color", txtcolor.Text)
            com.Parameters.AddWithValue("@rate", txtrate.Text)
            com.Parameters.AddWithValue("@len", txtlen.Text)
            com.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com.Parameters.AddWithValue("@challan", cmbchallan.Text)
            com.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com.Parameters.AddWithValue("@wdat", ListView1.Items(ind).Text)
            com.Parameters.AddWithValue("@wsid", ListView1.Items(ind).SubItems(3).Text)
            com.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com.ExecuteNonQuery()

            ' tempstock receives only the shared descriptive columns and is matched on the old
            ' bale number, osno, quality and design.
            query2 = "update tempstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@wbaleno and osno=@wosno and quality=@wquality and design=@wdesign"
            Dim com2 As New MySqlCommand(query2, con)
            com2.Parameters.AddWithValue("@osno", txtosno.Text)
            com2.Parameters.AddWithValue("@quality", txtquality.Text)
            com2.Parameters.AddWithValue("@design", txtdesign.Text)
            com2.Parameters.AddWithValue("@siz", txtsiz.Text)
            com2.Parameters.AddWithValue("@color", txtcolor.Text)
            com2.Parameters.AddWithValue("@len", txtlen.Text)
            com2.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com2.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com2.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com2.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com2.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com2.ExecuteNonQuery()


            ' Runs only if both statements completed without throwing.
            show_Datalist1()

            MsgBox("Data updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Writes the form values to purchase and all three stock tables. Rows are selected by old
    ''' quality, design and osno only, with no bale number. Example: if two bales under the same
    ''' challan share quality, design and osno, both purchase rows get the new values. In each stock
    ''' table, every row with those three values changes, whatever its bale.
    ''' </summary>
    Public Function update_All() As Boolean


        If MsgBox("Are you sure to update All Stock data", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Function


        Dim query1, query2, query3, query4 As String

        Try
            ' This is the only purchase match that leaves out the bale number, date and sid.
            ' Weight from Txtamt is written here, as in update_Finished.
            query1 = "update purchase set osno=@osno,dat=@dat,sid=@sid,quality=@quality,design=@design,siz=@siz,color=@color,rate=@rate,len=@len,remarks=@remarks,weight=@weight where challan=@challan and quality=@wquality and design=@wdesign and osno=@wosno"
            Dim com1 As New MySqlCommand(query1, con)
            com1.Parameters.AddWithValue("@osno", txtosno.Text)
            com1.Parameters.AddWithValue("@dat", txtdat.Text)
            com1.Parameters.AddWithValue("@sid", txtsid.Text)
            com1.Parameters.AddWithValue("@quality", txtquality.Text)
            com1.Parameters.AddWithValue("@design", txtdesign.Text)
            com1.Parameters.AddWithValue("@siz", txtsiz.Text)
            com1.Parameters.AddWithValue("@color", txtcolor.Text)
            com1.Parameters.AddWithValue("@rate", txtrate.Text)
            com1.Parameters.AddWithValue("@len", txtlen.Text)
            com1.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com1.Parameters.AddWithValue("@weight", Txtamt.Text)
            com1.Parameters.AddWithValue("@challan", cmbchallan.Text)
            com1.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com1.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com1.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com1.ExecuteNonQuery()

            ' No challan appears in this filter, so tempstock rows from any challan with the same
            ' old quality, design and osno are updated.
            query2 = "update tempstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where quality=@wquality and design=@wdesign and osno=@wosno"
            Dim com2 As New MySqlCommand(query2, con)
            com2.Parameters.AddWithValue("@osno", txtosno.Text)
            com2.Parameters.AddWithValue("@quality", txtquality.Text)
            com2.Parameters.AddWithValue("@design", txtdesign.Text)
            com2.Parameters.AddWithValue("@siz", txtsiz.Text)
            com2.Parameters.AddWithValue("@color", txtcolor.Text)
            com2.Parameters.AddWithValue("@len", txtlen.Text)
            com2.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com2.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com2.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com2.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com2.ExecuteNonQuery()

            ' Same wide match as the tempstock statement, applied to rawstock.
            query3 = "update rawstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where quality=@wquality and design=@wdesign and osno=@wosno"
            Dim com3 As New MySqlCommand(query3, con)
            com3.Parameters.AddWithValue("@osno", txtosno.Text)
            com3.Parameters.AddWithValue("@quality", txtquality.Text)
            com3.Parameters.AddWithValue("@design", txtdesign.Text)
            com3.Parameters.AddWithValue("@siz", txtsiz.Text)
            com3.Parameters.AddWithValue("@color", txtcolor.Text)
            com3.Parameters.AddWithValue("@len", txtlen.Text)
            com3.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com3.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com3.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com3.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com3.ExecuteNonQuery()

            ' Same wide match again, applied to finishedstock. The four statements run in order,
            ' so a failure partway leaves the earlier tables already updated.
            query4 = "update finishedstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where quality=@wquality and design=@wdesign and osno=@wosno"
            Dim com4 As New MySqlCommand(query4, con)
            com4.Parameters.AddWithValue("@osno", txtosno.Text)
            com4.Parameters.AddWithValue("@quality", txtquality.Text)
            com4.Parameters.AddWithValue("@design", txtdesign.Text)
            com4.Parameters.AddWithValue("@siz", txtsiz.Text)
            com4.Parameters.AddWithValue("@color", txtcolor.Text)
            com4.Parameters.AddWithValue("@len", txtlen.Text)
            com4.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com4.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com4.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com4.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com4.ExecuteNonQuery()


            show_Datalist1()

            ' Success is reported only when all four statements completed.
            MsgBox("Data updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function
    ''' <summary>
    ''' Writes the form values to purchase and to the matching rawstock and finishedstock rows. This
    ''' runs when both chkraw and chkfinished are ticked without chktemp.
    ''' </summary>
    Public Function update_Raw_Finished() As Boolean


        If MsgBox("Are you sure to update Raw and Finished Stock data", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Function


        Dim query, query2, query3 As String

        Try
            ' Uses the narrow purchase match of update_Raw, so weight is not written here even
            ' though finishedstock is part of this update.
            query = "update purchase set osno=@osno,dat=@dat,sid=@sid,quality=@quality,design=@design,siz=@siz,color=@color,rate=@rate,len=@len,remarks=@remarks where challan=@challan and baleno=@wbaleno and osno=@wosno and dat=@wdat and sid=@wsid and quality=@wquality"
            Dim com As New MySqlCommand(query, con)
            com.Parameters.AddWithValue("@osno", txtosno.Text)
            com.Parameters.AddWithValue("@dat", txtdat.Text)
            com.Parameters.AddWithValue("@sid", txtsid.Text)
            com.Parameters.AddWithValue("@quality", txtquality.Text)
            com.Parameters.AddWithValue("@design", txtdesign.Text)
            com.Parameters.AddWithValue("@siz", txtsiz.Text)
            com.Parameters.AddWithValue("@color", txtcolor.Text)
            com.Parameters.AddWithValue("@rate", txtrate.Text)
            com.Parameters.AddWithValue("@len", txtlen.Text)
            com.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com.Parameters.AddWithValue("@challan", cmbchallan.Text)
            com.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com.Parameters.AddWithValue("@wdat", ListView1.Items(ind).Text)
            com.Parameters.AddWithValue("@wsid", ListView1.Items(ind).SubItems(3).Text)
            com.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com.ExecuteNonQuery()

            ' rawstock is updated first and finishedstock second, each matched on the old bale
            ' number, osno, quality and design.
            query2 = "update rawstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@wbaleno and osno=@wosno and quality=@wquality and design=@wdesign"
            Dim com2 As New MySqlCommand(query2, con)
            com2.Parameters.AddWithValue("@osno", txtosno.Text)
            com2.Parameters.AddWithValue("@quality", txtquality.Text)
            com2.Parameters.AddWithValue("@design", txtdesign.Text)
            com2.Parameters.AddWithValue("@siz", txtsiz.Text)
            com2.Parameters.AddWithValue("@color", txtcolor.Text)
            com2.Parameters.AddWithValue("@len", txtlen.Text)
            com2.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com2.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com2.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com2.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com2.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com2.ExecuteNonQuery()

            ' If this third statement throws, purchase and rawstock keep their new values.
            query3 = "update finishedstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@wbaleno and osno=@wosno and quality=@wquality and design=@wdesign"
            Dim com3 As New MySqlCommand(query3, con)
            com3.Parameters.AddWithValue("@osno", txtosno.Text)
            com3.Parameters.AddWithValue("@quality", txtquality.Text)
            com3.Parameters.AddWithValue("@design", txtdesign.Text)
            com3.Parameters.AddWithValue("@siz", txtsiz.Text)
            com3.Parameters.AddWithValue("@color", txtcolor.Text)
            com3.Parameters.AddWithValue("@len", txtlen.Text)
            com3.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com3.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com3.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com3.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com3.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com3.ExecuteNonQuery()


            show_Datalist1()

            MsgBox("Data updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

    ''' <summary>
    ''' Writes the form values to purchase and to the matching rawstock and tempstock rows. This
    ''' runs when chkraw and chktemp are ticked and chkfinished is not.
    ''' </summary>
    Public Function update_Raw_Temp() As Boolean


        If MsgBox("Are you sure to update Raw and Temp Stock data", MsgBoxStyle.YesNo, "Update") = MsgBoxResult.No Then Exit Function


        Dim query, query2, query3 As String

        Try
            ' Same narrow purchase match as update_Raw: challan plus the old bale number, osno,
            ' date, sid and quality.
            query = "update purchase set osno=@osno,dat=@dat,sid=@sid,quality=@quality,design=@design,siz=@siz,color=@color,rate=@rate,len=@len,remarks=@remarks where challan=@challan and baleno=@wbaleno and osno=@wosno and dat=@wdat and sid=@wsid and quality=@wquality"
            Dim com As New MySqlCommand(query, con)
            com.Parameters.AddWithValue("@osno", txtosno.Text)
            com.Parameters.AddWithValue("@dat", txtdat.Text)
            com.Parameters.AddWithValue("@sid", txtsid.Text)
            com.Parameters.AddWithValue("@quality", txtquality.Text)
            com.Parameters.AddWithValue("@design", txtdesign.Text)
            com.Parameters.AddWithValue("@siz", txtsiz.Text)
            com.Parameters.AddWithValue("@color", txtcolor.Text)
            com.Parameters.AddWithValue("@rate", txtrate.Text)
            com.Parameters.AddWithValue("@len", txtlen.Text)
            com.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com.Parameters.AddWithValue("@challan", cmbchallan.Text)
            com.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com.Parameters.AddWithValue("@wdat", ListView1.Items(ind).Text)
            com.Parameters.AddWithValue("@wsid", ListView1.Items(ind).SubItems(3).Text)
            com.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com.ExecuteNonQuery()

            ' rawstock is changed before tempstock. Both use the same old bale number, osno,
            ' quality and design taken from the list row.
            query2 = "update rawstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@wbaleno and osno=@wosno and quality=@wquality and design=@wdesign"
            Dim com2 As New MySqlCommand(query2, con)
            com2.Parameters.AddWithValue("@osno", txtosno.Text)
            com2.Parameters.AddWithValue("@quality", txtquality.Text)
            com2.Parameters.AddWithValue("@design", txtdesign.Text)
            com2.Parameters.AddWithValue("@siz", txtsiz.Text)
            com2.Parameters.AddWithValue("@color", txtcolor.Text)
            com2.Parameters.AddWithValue("@len", txtlen.Text)
            com2.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com2.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com2.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com2.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com2.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com2.ExecuteNonQuery()

            ' A failure here leaves purchase and rawstock already updated, and the error message
            ' below is shown.
            query3 = "update tempstock set osno=@osno,quality=@quality,design=@design,siz=@siz,color=@color,len=@len,remarks=@remarks where baleno=@wbaleno and osno=@wosno and quality=@wquality and design=@wdesign"
            Dim com3 As New MySqlCommand(query3, con)
            com3.Parameters.AddWithValue("@osno", txtosno.Text)
            com3.Parameters.AddWithValue("@quality", txtquality.Text)
            com3.Parameters.AddWithValue("@design", txtdesign.Text)
            com3.Parameters.AddWithValue("@siz", txtsiz.Text)
            com3.Parameters.AddWithValue("@color", txtcolor.Text)
            com3.Parameters.AddWithValue("@len", txtlen.Text)
            com3.Parameters.AddWithValue("@remarks", txtpenalty.Text)
            com3.Parameters.AddWithValue("@wbaleno", ListView1.Items(ind).SubItems(1).Text)
            com3.Parameters.AddWithValue("@wosno", ListView1.Items(ind).SubItems(2).Text)
            com3.Parameters.AddWithValue("@wquality", ListView1.Items(ind).SubItems(4).Text)
            com3.Parameters.AddWithValue("@wdesign", ListView1.Items(ind).SubItems(5).Text)
            com3.ExecuteNonQuery()


            ' Reached only after all three statements succeed.
            show_Datalist1()

            MsgBox("Data updated successfully", MsgBoxStyle.Information, "Updated")
        Catch ex As Exception
            MsgBox("Error while updating data", MsgBoxStyle.Critical, "Error")
        End Try
    End Function

End Class
