' Deletes purchase and stock records for carpets and keeps the edit form's inputs in step with one
' another. Each delete routine reads the row that ind points to in ListView1, together with the
' challan in cmbchallan. It removes the matching purchase row, then the same item from the chosen
' raw, temporary and/or finished stock tables, then its carpetno entry, and finally reloads the
' lists. The routines run their commands on the shared connection con, which nothing here opens,
' so it must already be open. Button2 is the exception: it reads bale numbers over con2 while it
' deletes over con. The remaining handlers show or hide optional fields and keep area, rate and
' amount consistent.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports MySql.Data.MySqlClient
Partial Public Class Editpurchasecarpet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the selected item from purchase, rawstock, tempstock and carpetno. The columns of
    ''' ListView1 row ind are used as the match key. The column layout is: Text is dat, and SubItems
    ''' 1 to 7 are baleno, osno, sid, quality, design, siz and color. If ind is outside the list,
    ''' the first SubItems access throws before any statement runs, so nothing is deleted and only
    ''' the error box appears.
    ''' </summary>
    Public Function delete_Raw_Temp() As Boolean
        ' Answering No leaves the routine before any database work takes place.
        If MsgBox("Are you sure to Delete Raw and Temporary Stock data", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Function
        End If
        Try

            Dim cmd As MySqlCommand

            ' The purchase row is matched on the challan typed in cmbchallan plus seven list
            ' columns. Size is not part of this key, and the challan comes from the combo box
            ' rather than from the list row.
            Dim str As String = "delete from purchase where challan=@challan and baleno=@baleno and osno=@osno and dat=@dat and sid=@sid and quality=@quality and design=@design and color=@color"

            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@dat", ListView1.Items(ind).Text)
            cmd.Parameters.AddWithValue("@sid", ListView1.Items(ind).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            ' Each ExecuteNonQuery commits on its own. If a later statement throws, the rows
            ' already deleted stay deleted, and the catch block only reports the failure.
            cmd.ExecuteNonQuery()

            Dim cmd2 As MySqlCommand
            ' The stock tables carry no challan, date or sid, so the match uses the bale, osno,
            ' quality, design, color and size taken from the list row.
            Dim str2 As String = "delete from rawstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "

            cmd2 = New MySqlCommand(str2, con)
            cmd2.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd2.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd2.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd2.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd2.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd2.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmd2.ExecuteNonQuery()

            Dim cmd5 As MySqlCommand
            Dim str5 As String = "delete from tempstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "

            cmd5 = New MySqlCommand(str5, con)
            cmd5.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd5.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd5.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd5.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd5.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd5.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmd5.ExecuteNonQuery()

            ' carpetno is matched against the list's bale-number column (SubItems 1), so the bale
            ' number doubles as the carpet number here.
            Dim str6 As String = "delete from carpetno where carpetno=@carpetno"

            Dim cmd6 As MySqlCommand
            cmd6 = New MySqlCommand(str6, con)
            cmd6.Parameters.AddWithValue("@carpetno", ListView1.Items(ind).SubItems(1).Text)
            cmd6.ExecuteNonQuery()

            ' The visible list is rebuilt only after every delete has succeeded. On an error it
            ' still shows the rows as they were before.
            show_Datalist1()
            MsgBox("Data Deleted successfully", MsgBoxStyle.Information, "Deleted")
        Catch ex As Exception
            ' Any exception lands here, whether from a bad index, a closed connection or a SQL
            ' failure, and the exception details are discarded.
            MsgBox("Error while Deleting data", MsgBoxStyle.Critical, "Error")
        End Try


    End Function
    ''' <summary>
    ''' Works like delete_Raw_Temp but touches finishedstock instead of rawstock. Purchase,
    ''' tempstock and carpetno are handled in the same order and with the same keys.
    ''' </summary>
    Public Function Delete_Finished_Temp() As Boolean
        If MsgBox("Are you sure to Delete Finished and Temporary Stock data", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Function
        End If
        Try


            Dim cmd As MySqlCommand

            ' This uses the same purchase key as the other single-row deletes: cmbchallan plus
            ' date, bale, osno, sid, quality, design and color from row ind.
            Dim str As String = "delete from purchase where challan=@challan and baleno=@baleno and osno=@osno and dat=@dat and sid=@sid and quality=@quality and design=@design and color=@color"

            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@dat", ListView1.Items(ind).Text)
            cmd.Parameters.AddWithValue("@sid", ListView1.Items(ind).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd.ExecuteNonQuery()


            Dim cmd3 As MySqlCommand
            ' Finished stock is matched on the same six columns that rawstock and tempstock use.
            ' Size comes from SubItems 6.
            Dim str3 As String = "delete from finishedstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "

            cmd3 = New MySqlCommand(str3, con)
            cmd3.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd3.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd3.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd3.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd3.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd3.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmd3.ExecuteNonQuery()

            Dim cmd5 As MySqlCommand
            Dim str5 As String = "delete from tempstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "

            cmd5 = New MySqlCommand(str5, con)
            cmd5.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd5.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd5.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd5.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd5.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd5.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmd5.ExecuteNonQuery()

            Dim str6 As String = "delete from carpetno where carpetno=@carpetno"

            Dim cmd6 As MySqlCommand
            cmd6 = New MySqlCommand(str6, con)
            ' The carpet number removed is the row's bale number, the same value that was bound to
            ' @baleno above.
            cmd6.Parameters.AddWithValue("@carpetno", ListView1.Items(ind).SubItems(1).Text)
            cmd6.ExecuteNonQuery()

            ' This is the only delete routine that reloads both show_Datalist and show_Datalist1.
            show_Datalist()
            show_Datalist1()
            MsgBox("Data Deleted successfully", MsgBoxStyle.Information, "Deleted")
        Catch ex As Exception
            MsgBox("Error while Deleting data", MsgBoxStyle.Critical, "Error")
        End Try


    End Function
    ''' <summary>
    ''' Removes the selected item from purchase, finishedstock and carpetno. The raw and temporary
    ''' stock tables are left untouched.
    ''' </summary>
    Public Function Delete_Finished() As Boolean
        If MsgBox("Are you sure to Delete Finished Stock data", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Function
        End If
        Try


            Dim cmd As MySqlCommand

            Dim str As String = "delete from purchase where challan=@challan and baleno=@baleno and osno=@osno and dat=@dat and sid=@sid and quality=@quality and design=@design and color=@color"
            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@dat", ListView1.Items(ind).Text)
            cmd.Parameters.AddWithValue("@sid", ListView1.Items(ind).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd.ExecuteNonQuery()


            Dim cmd3 As MySqlCommand
            ' The six-column key matches the one used for rawstock and tempstock, so a size
            ' mismatch between the list and the table leaves the stock row in place.
            Dim str3 As String = "delete from finishedstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "

            cmd3 = New MySqlCommand(str3, con)
            cmd3.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd3.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd3.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd3.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd3.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd3.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmd3.ExecuteNonQuery()


            ' The command variable is named cmd2 here, but it runs the carpetno delete that the
            ' other routines name cmd6.
            Dim str2 As String = "delete from carpetno where carpetno=@carpetno"

            Dim cmd2 As MySqlCommand
            cmd2 = New MySqlCommand(str2, con)
            cmd2.Parameters.AddWithValue("@carpetno", ListView1.Items(ind).SubItems(1).Text)
            cmd2.ExecuteNonQuery()

            show_Datalist1()
            MsgBox("Data Deleted successfully", MsgBoxStyle.Information, "Deleted")
        Catch ex As Exception
            MsgBox("Error while Deleting data", MsgBoxStyle.Critical, "Error")
        End Try


    End Function
    ''' <summary>
    ''' Removes the selected item from purchase, tempstock and carpetno, leaving raw and finished
    ''' stock untouched.
    ''' </summary>
    Public Function Delete_Temp() As Boolean
        If MsgBox("Are you sure to Delete Temporary Stock data", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Function
        End If
        Try


            Dim cmd As MySqlCommand

            Dim str As String = "delete from purchase where challan=@challan and baleno=@baleno and osno=@osno and dat=@dat and sid=@sid and quality=@quality and design=@design and color=@color"

            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@dat", ListView1.Items(ind).Text)
            cmd.Parameters.AddWithValue("@sid", ListView1.Items(ind).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd.ExecuteNonQuery()


            Dim cmd5 As MySqlCommand
            ' Temporary stock rows are matched on bale, osno, quality, design, color and size from
            ' row ind.
            Dim str5 As String = "delete from tempstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "

            cmd5 = New MySqlCommand(str5, con)
            cmd5.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd5.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd5.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd5.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd5.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd5.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmd5.ExecuteNonQuery()


            Dim str6 As String = "delete from carpetno where carpetno=@carpetno"

            Dim cmd6 As MySqlCommand
            cmd6 = New MySqlCommand(str6, con)
            cmd6.Parameters.AddWithValue("@carpetno", ListView1.Items(ind).SubItems(1).Text)
            cmd6.ExecuteNonQuery()

            show_Datalist1()
            MsgBox("Data Deleted successfully", MsgBoxStyle.Information, "Deleted")
        Catch ex As Exception
            MsgBox("Error while Deleting data", MsgBoxStyle.Critical, "Error")
        End Try


    End Function
    ''' <summary>
    ''' Removes the selected item from purchase, rawstock and carpetno, leaving temporary and
    ''' finished stock untouched.
    ''' </summary>
    Public Function Delete_Raw() As Boolean
        If MsgBox("Are you sure to Delete Raw Stock data", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Function
        End If
        Try


            Dim cmd As MySqlCommand

            Dim str As String = "delete from purchase where challan=@challan and baleno=@baleno and osno=@osno and dat=@dat and sid=@sid and quality=@quality and design=@design and color=@color"

            cmd = New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd.Parameters.AddWithValue("@dat", ListView1.Items(ind).Text)
            cmd.Parameters.AddWithValue("@sid", ListView1.Items(ind).SubItems(3).Text)
            cmd.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd.ExecuteNonQuery()

            Dim cmd2 As MySqlCommand
            ' The raw stock key is the same six columns used for the other stock tables.
            Dim str2 As String = "delete from rawstock where baleno=@baleno and osno=@osno and quality=@quality and design=@design and color=@color and siz=@siz "

            cmd2 = New MySqlCommand(str2, con)
            cmd2.Parameters.AddWithValue("@baleno", ListView1.Items(ind).SubItems(1).Text)
            cmd2.Parameters.AddWithValue("@osno", ListView1.Items(ind).SubItems(2).Text)
            cmd2.Parameters.AddWithValue("@quality", ListView1.Items(ind).SubItems(4).Text)
            cmd2.Parameters.AddWithValue("@design", ListView1.Items(ind).SubItems(5).Text)
            cmd2.Parameters.AddWithValue("@color", ListView1.Items(ind).SubItems(7).Text)
            cmd2.Parameters.AddWithValue("@siz", ListView1.Items(ind).SubItems(6).Text)
            cmd2.ExecuteNonQuery()

            Dim str6 As String = "delete from carpetno where carpetno=@carpetno"

            Dim cmd6 As MySqlCommand
            cmd6 = New MySqlCommand(str6, con)
            cmd6.Parameters.AddWithValue("@carpetno", ListView1.Items(ind).SubItems(1).Text)
            cmd6.ExecuteNonQuery()

            show_Datalist1()
            MsgBox("Data Deleted successfully", MsgBoxStyle.Information, "Deleted")
        Catch ex As Exception
            MsgBox("Error while Deleting data", MsgBoxStyle.Critical, "Error")
        End Try


    End Function
    ''' <summary>
    ''' The panel's delete button passes the work to Delete_data.
    ''' </summary>
    Private Sub btnpaneldelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnpaneldelete.Click
        Delete_data()
    End Sub


    ''' <summary>
    ''' Checking the master box checks all three stock-type boxes, and clearing it clears them all.
    ''' The stock-type boxes can still be changed one by one afterwards.
    ''' </summary>
    Private Sub chkdelall_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkdelall.CheckedChanged
        If chkdelall.Checked = True Then
            chkdelraw.Checked = True
            chkdeltemp.Checked = True
            chkdelfinished.Checked = True
        ElseIf chkdelall.Checked = False Then
            chkdelraw.Checked = False
            chkdeltemp.Checked = False
            chkdelfinished.Checked = False
        ElseIf chkdelfinished.Checked = False Or chkdeltemp.Checked = False Or chkdelraw.Checked = False Then
            chkall.Checked = False
        End If
    End Sub


    ''' <summary>
    ''' Only Enter acts. It empties the carpet-number combo so that Carpet_NO can refill it for the
    ''' new challan, reloads the list, and moves focus to the carpet combo.
    ''' </summary>
    Private Sub cmbchallan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbchallan.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbcarpetno.Items.Clear()
            cmbcarpetno.Text = ""
            show_Datalist1()
            Carpet_NO()
            cmbcarpetno.Focus()
        End If


    End Sub


    ''' <summary>
    ''' This runs on every key pressed in the carpet-number combo, Enter or not, and reloads
    ''' show_Datalist each time.
    ''' </summary>
    Private Sub cmbcarpetno_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbcarpetno.KeyDown
        show_Datalist()
    End Sub


    ''' <summary>
    ''' CheckBox1 and CheckBox2 exclude each other. Checking this one clears CheckBox2, which fires
    ''' CheckBox2's handler and hides Label6 and TextBox2.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            Label5.Visible = True
            TextBox1.Visible = True
            CheckBox2.Checked = False
        Else
            Label5.Visible = False
            TextBox1.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' This mirrors CheckBox1: checking it clears CheckBox1, whose handler then hides Label5 and
    ''' TextBox1.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            Label6.Visible = True
            TextBox2.Visible = True
            CheckBox1.Checked = False
        Else
            Label6.Visible = False
            TextBox2.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' This toggles the visibility of the new-name label and text box. It does not touch other
    ''' boxes.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            Label8.Visible = True
            txtnewnam.Visible = True

        Else
            Label8.Visible = False
            txtnewnam.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Choosing a party clears the carpet combo so that Carpet_NOid can refill it, after
    ''' show_Datalist2 has reloaded the list.
    ''' </summary>
    Private Sub cmbnam_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbnam.SelectedIndexChanged
        cmbcarpetno.Items.Clear()
        cmbcarpetno.Text = ""
        show_Datalist2()
        Carpet_NOid()

    End Sub

    ''' <summary>
    ''' Clears the carpet, challan and party filters, then reloads the unfiltered list and the
    ''' carpet numbers.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        cmbcarpetno.Text = ""
        cmbchallan.Text = ""
        cmbnam.Text = ""
        show_Datalistall()
        Carpet_NOid()
    End Sub

    ''' <summary>
    ''' Bulk delete for one challan and party. Every distinct bale on that challan is removed from
    ''' purchase, all stock tables and carpetno.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If MsgBox("Are you sure to Delete All Stock data", MsgBoxStyle.YesNo, "Delete") = MsgBoxResult.No Then
            Exit Sub
        End If
        Try

            Dim strbaleno As String

            ' The bale numbers are read over con2 because an open MySqlDataReader keeps its
            ' connection busy. The deletes inside the loop therefore need the separate connection
            ' con.
            con2.Open()
            ' The bale list is scoped by both challan (cmbchallan) and party (cmbnam). An empty
            ' challan or party matches no bales, and the loop body never runs.
            strbaleno = "select distinct (baleno) from purchase where challan=@challan and sid=@sid"

            Dim cmd2p As New MySqlCommand(strbaleno, con2)
            cmd2p.Parameters.AddWithValue("@challan", cmbchallan.Text)
            cmd2p.Parameters.AddWithValue("@sid", cmbnam.Text)
            Dim readerbaleno As MySqlDataReader
            readerbaleno = cmd2p.ExecuteReader


            While readerbaleno.Read

                ' Inside the loop the purchase delete is keyed only by bale and party. It removes
                ' that bale's purchase rows for the party under any challan, not just the one
                ' selected.
                Dim str As String = "delete from purchase where baleno=@baleno and sid=@sid"

                Dim cmd As MySqlCommand

                cmd = New MySqlCommand(str, con)
                cmd.Parameters.AddWithValue("@baleno", readerbaleno.GetString(0))
                cmd.Parameters.AddWithValue("@sid", cmbnam.Text)
                cmd.ExecuteNonQuery()


                ' The stock deletes use the bale number alone, so every tempstock, rawstock and
                ' finishedstock row for the bale goes, whatever its size, quality or design.
                Dim str2 As String = "delete from tempstock where baleno=@baleno"

                Dim cmd2 As MySqlCommand
                cmd2 = New MySqlCommand(str2, con)
                cmd2.Parameters.AddWithValue("@baleno", readerbaleno.GetString(0))
                cmd2.ExecuteNonQuery()

                Dim str3 As String = "delete from rawstock where baleno=@baleno"

                Dim cmd3 As MySqlCommand
                cmd3 = New MySqlCommand(str3, con)
                cmd3.Parameters.AddWithValue("@baleno", readerbaleno.GetString(0))
                cmd3.ExecuteNonQuery()

                Dim str4 As String = "delete from finishedstock where baleno=@baleno"
                Dim cmd4 As MySqlCommand
                cmd4 = New MySqlCommand(str4, con)
                cmd4.Parameters.AddWithValue("@baleno", readerbaleno.GetString(0))
                cmd4.ExecuteNonQuery()

                ' As in the single-row routines, the carpetno entry removed is the one equal to
                ' the bale number.
                Dim str6 As String = "delete from carpetno where carpetno=@carpetno"
                Dim cmd6 As MySqlCommand
                cmd6 = New MySqlCommand(str6, con)
                cmd6.Parameters.AddWithValue("@carpetno", readerbaleno.GetString(0))
                cmd6.ExecuteNonQuery()

            End While
            ' The reader must be closed before con2 is closed. After that, con2 can be reopened on
            ' the next run.
            readerbaleno.Close()
            con2.Close()
            show_Datalist1()
            MsgBox("Data Deleted successfully", MsgBoxStyle.Information, "Deleted")
        Catch ex As Exception
            ' If any statement in the loop fails, the bales processed before it stay deleted. Only
            ' con2 is closed here.
            con2.Close()
            MsgBox("Error while Deleting data", MsgBoxStyle.Critical, "Error")
        End Try


    End Sub
    ''' <summary>
    ''' Amount is area times rate, formatted to two decimals. Val turns blank or non-numeric text
    ''' into 0. For example, area 12.5 and rate 40 give "500.00".
    ''' </summary>
    Public Function showamt()
        Txtamt.Text = Format(Val(txtarea.Text) * Val(txtrate.Text), "0.00")
    End Function

    Public Function showrat()
        ' Rate is back-computed from amount divided by area; an area of 0 leaves the rate
        ' unchanged. Writing txtrate fires its TextChanged handler, which recomputes the amount
        ' from the rounded rate. With amount 100 and area 3, the rate becomes "33.33" and the
        ' amount is rewritten as "99.99".
        If Val(txtarea.Text) <> 0 Then txtrate.Text = Format(Val(Txtamt.Text) / Val(txtarea.Text), "0.00")
    End Function
    Public Function showarea()
        ' The unit code in txtlen selects the unit: "M" gives Meter and "F" gives Feet. Any other
        ' text, including blank, falls through to Yard. calculateArea reports its result through
        ' the shared cAREA value, which is read right after the call.
        calculateArea(txtsiz.Text, If(txtlen.Text = "M", "Meter", If(txtlen.Text = "F", "Feet", "Yard")))
        ' Setting txtarea here does not recompute the amount, because txtarea has no TextChanged
        ' handler in this form.
        txtarea.Text = cAREA
    End Function

    Private Sub txtrate_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.LostFocus

    End Sub


    ''' <summary>
    ''' Each keystroke in the rate box refreshes the amount, including changes that showrat makes in
    ''' code.
    ''' </summary>
    Private Sub txtrate_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtrate.TextChanged
        showamt()
    End Sub

    ''' <summary>
    ''' Area is recomputed only when the unit code changes. Editing txtsiz alone does not update
    ''' txtarea from here.
    ''' </summary>
    Private Sub txtlen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlen.TextChanged
        showarea()
    End Sub


    ''' <summary>
    ''' The rate is recomputed from the amount only when the amount box loses focus, not while the
    ''' user is typing in it.
    ''' </summary>
    Private Sub Txtamt_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtamt.LostFocus
        showrat()
    End Sub


    Private Sub Txtamt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Txtamt.TextChanged

    End Sub

    Private Sub txtpenalty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtpenalty.TextChanged

    End Sub

    Private Sub txtchno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtchno.TextChanged

    End Sub


    ''' <summary>
    ''' This toggles the two extra rate inputs, txtrtcut and txtrtlp, together with their labels,
    ''' Label9 and Label10.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            Label9.Visible = True
            Label10.Visible = True
            txtrtcut.Visible = True
            txtrtlp.Visible = True
        Else
            Label9.Visible = False
            Label10.Visible = False
            txtrtcut.Visible = False
            txtrtlp.Visible = False
        End If
    End Sub
End Class
