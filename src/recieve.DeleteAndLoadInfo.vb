' Removes ticked receipt rows and loads issue-order data into the list view, all through the
' shared MySQL connection `con`. Removal walks the ticked rows twice. The first pass takes each
' row's quantity back off sheetdetails and deletes its recieved record; the second pass expands
' the row's bale range and deletes every bale in it from four stock tables. On the loading side,
' the slip number feeds lod_id_Osno, which fills the id and order-sheet boxes, and load_info
' builds rows from issueorder and then fills more columns by row index in later passes. Both sides
' rely on the subitem positions that load_info lays down, such as the bale label at 1 and the
' order sheet at 15.
Imports MySql.Data.MySqlClient
Partial Public Class recieve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes every ticked row after a Yes confirmation. The row's quantity, which is the item
    ''' text, is subtracted from sheetdetails.recqnty, and its whole bale range is purged from the
    ''' stock tables. The list is cleared only when the outer Try finishes.
    ''' </summary>
    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click


        Dim flag = False


        Dim v As Integer = 0
        Dim tno As Integer = 0
        ' The loop stops at the first ticked row, because it only decides whether anything is
        ' selected at all.
        For v = 0 To ListView1.Items.Count - 1

            If ListView1.Items(v).Checked = True Then
                flag = True

                Exit For
            End If
        Next
        If flag = False Then
            MsgBox("Please Tick The Items Which You Want To Delete", MsgBoxStyle.Information, "Tick Items")
        Else


            flag = False
            ' Answering No leaves both the database and the list untouched.
            If MsgBox("Are you sure to Delete This Carpet?", MsgBoxStyle.YesNo, "Delete Data") = MsgBoxResult.No Then

                Exit Sub
            End If

            ' Each statement below runs on its own. An exception anywhere ends the whole removal
            ' with its message, and statements already run stay applied.
            Try
                Dim recq As Integer
                Dim delrecq As Integer
                Dim comm As New MySqlCommand

                recq = 0
                delrecq = 0
                ' First pass: for each ticked row, the received quantity is reversed and the
                ' recieved record removed, before any bale expansion happens in the second pass.
                For i = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).Checked = True Then
                        recq = 0
                        delrecq = 0
                        ' Finds the tno for this order sheet and challan. With several rows the
                        ' last one read wins, and with none delrecq stays 0, so the next lookup
                        ' then uses tno 0.
                        Dim sel As String = "select distinct(tno) from recieved  where osno=@osno and challan=@challan"
                        comm = New MySqlCommand(sel, con)
                        comm.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                        comm.Parameters.AddWithValue("@challan", txtChallanNo.Text)
                        Dim reader As MySqlDataReader = comm.ExecuteReader

                        While reader.Read

                            ' The string is converted implicitly to Integer, so non-numeric text
                            ' throws and ends the whole removal in the outer Catch.
                            delrecq = reader.GetString(0)
                        End While
                        ' The reader is closed before the next command because the connection
                        ' allows only one open reader at a time.
                        reader.Close()
                        sel = "select distinct(recqnty) from sheetdetails where osno=@osno and tno=@tno  "
                        comm = New MySqlCommand(sel, con)
                        comm.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                        comm.Parameters.AddWithValue("@tno", CStr(delrecq))
                        reader = comm.ExecuteReader

                        While reader.Read

                            ' The last row read wins; with no row recq stays 0.
                            recq = reader.GetString(0)
                        End While
                        reader.Close()

                        ' Worked example: recqnty 10 and row text "4" give 6, which is written
                        ' back. The row text is converted implicitly, so non-numeric text throws.
                        recq = recq - ListView1.Items(i).Text
                        Dim rec As Object = "update sheetdetails set recqnty=@recqnty where osno=@osno and tno=@tno"


                        Dim comms As New MySqlCommand(rec, con)
                        comms.Parameters.AddWithValue("@recqnty", CStr(recq))
                        comms.Parameters.AddWithValue("@osno", ListView1.Items(i).SubItems(15).Text)
                        comms.Parameters.AddWithValue("@tno", CStr(delrecq))
                        comms.ExecuteNonQuery()


                        Dim sel2 As String = "delete from recieved where  baleno=@baleno"

                        comm = New MySqlCommand(sel2, con)
                        ' Deletes every recieved row carrying this bale label, whatever its
                        ' challan.
                        comm.Parameters.AddWithValue("@baleno", ListView1.Items(i).SubItems(1).Text)
                        comm.ExecuteNonQuery()

                    End If

                Next


                'reading the pcs from listview and deleting them from the carpetno table
                For i = 0 To ListView1.Items.Count - 1
                    If ListView1.Items(i).Checked = True Then

                        Try
                            ' seprateBale is called for its effect on the shared fields
                            ' int_firstBal, char_firstBal and int_secondBal, which are read
                            ' straight afterwards as this row's range.
                            seprateBale(ListView1.Items(i).SubItems(1).Text)
                            Dim bal As Integer
                            Dim prv As String
                            Dim last As Integer
                            Dim newBale As String

                            bal = int_firstBal
                            prv = char_firstBal
                            last = int_secondBal

                            ' Example: prefix "B", first 3 and last 5 give "B 3", "B 4", "B 5". An
                            ' empty prefix gives "3", "4", "5". If first is greater than last, the
                            ' loop does not run.
                            newBale = prv & If(prv = "", "", " ") & bal

                            While bal <= last
                                ' This Try is per bale. A failed delete skips the remaining tables
                                ' for that bale only, and the loop moves on to the next number.
                                Try

                                    Dim sel As String = "delete from carpetno where  carpetno=@bale"

                                    comm = New MySqlCommand(sel, con)
                                    comm.Parameters.AddWithValue("@bale", newBale)
                                    comm.ExecuteNonQuery()


                                    sel = "delete from rawstock where  baleno=@bale"

                                    comm = New MySqlCommand(sel, con)
                                    comm.Parameters.AddWithValue("@bale", newBale)
                                    comm.ExecuteNonQuery()

                                    sel = "delete from finishedstock where  baleno=@bale"

                                    comm = New MySqlCommand(sel, con)
                                    comm.Parameters.AddWithValue("@bale", newBale)
                                    comm.ExecuteNonQuery()

                                    ' trackbale is matched on its column named orignial, not on
                                    ' baleno.
                                    sel = "delete from trackbale where  orignial=@bale"

                                    comm = New MySqlCommand(sel, con)
                                    comm.Parameters.AddWithValue("@bale", newBale)
                                    comm.ExecuteNonQuery()

                                Catch ex As Exception

                                End Try
                                ' The increment sits after the Catch, so a failing bale still
                                ' advances the loop.
                                bal = bal + 1
                                If prv = "" Then
                                    newBale = prv & "" & bal
                                Else

                                    newBale = prv & " " & bal
                                End If

                            End While

                        Catch ex As Exception

                        End Try


                    End If

                Next
                ' This message also appears when bale deletes failed in the second pass, because
                ' those errors are swallowed.
                MsgBox("Data Deleted Successfully.", MsgBoxStyle.Information, "Data Deleted")

                ' After clearing, the list has to be reloaded to show what is left.
                ListView1.Items.Clear()

            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
            End Try
        End If


    End Sub


    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub


    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged

    End Sub


    Private Sub rbPcs_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbPcs.CheckedChanged

    End Sub

    Private Sub lblOsNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOsNo.Click

    End Sub

    ''' <summary>
    ''' Pressing Enter with CheckBox9 unchecked loads the ids and order sheets for the slip and then
    ''' calls load_infoid. With CheckBox9 checked it only moves focus to the id box.
    ''' </summary>
    Private Sub txtSlipNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSlipNo.KeyDown
        If e.KeyCode = Keys.Enter Then

            If CheckBox9.Checked = False Then
                lod_id_Osno()
                load_infoid()
            Else
                txtId.Focus()
            End If


        End If
    End Sub

    ''' <summary>
    ''' Fills the slip list with every distinct slipno, then fills the order-sheet list for the slip
    ''' currently typed. Slip numbers are also added to txtOrderSheet's autocomplete source, not to
    ''' txtSlipNo's.
    ''' </summary>
    Function lodSlipno()


        Dim comm As New MySqlCommand
        Dim sel As String
        Dim reader As MySqlDataReader


        Try
            sel = "select distinct(slipno) from issueorder order by slipno"


            comm = New MySqlCommand(sel, con)
            reader = comm.ExecuteReader

            txtSlipNo.Items.Clear()

            While reader.Read
                txtSlipNo.Items.Add(reader.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While
            reader.Close()


        Catch ex As Exception
            ' Closes a reader left open by the exception, so later queries on con can still run.
            If reader IsNot Nothing Then reader.Close()
        End Try
        Try
            sel = "select distinct(osno),id from issueorder where slipno=@slipno order by osno"


            comm = New MySqlCommand(sel, con)
            comm.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            reader = comm.ExecuteReader

            txtId.Text = ""
            txtOrderSheet.Items.Clear()

            While reader.Read
                txtOrderSheet.Items.Add(reader.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While


            txtId.Text = reader.GetString(1)
            reader.Close()

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
        End Try


    End Function
    ''' <summary>
    ''' Reads the osno and id pairs for the typed slip. The first id becomes txtId's text, and every
    ''' id and order sheet goes into the items and autocomplete of its box. Only the order-sheet
    ''' list is cleared first; ids are appended to whatever txtId already holds.
    ''' </summary>
    Function lod_id_Osno()
        Dim comm As New MySqlCommand
        Dim sel As String
        Dim flg As Integer = 0
        Dim reader As MySqlDataReader
        Try
            sel = "select distinct(osno),id from issueorder where slipno=@slipno order by osno"


            comm = New MySqlCommand(sel, con)
            comm.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            reader = comm.ExecuteReader

            txtOrderSheet.Items.Clear()

            While reader.Read
                If flg = 0 Then

                    txtId.Text = reader.GetString(1)
                End If
                flg = 1
                txtId.Items.Add(reader.GetString(1))
                txtId.AutoCompleteCustomSource.Add(reader.GetString(1))

                txtOrderSheet.Items.Add(reader.GetString(0))
                txtOrderSheet.AutoCompleteCustomSource.Add(reader.GetString(0))
            End While

            reader.Close()

        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
        End Try

    End Function
    ''' <summary>
    ''' Rebuilds the list for the chosen id and slip. The first read collects tno, startbale and
    ''' osno triples. Then one pass adds the rows, and three later passes fill the quality, design,
    ''' colour and shape columns, then the collection column, then the rate columns, each by the
    ''' same index i. updateQnty runs last.
    ''' </summary>
    Function load_info()

        Dim i As Integer = 0

        ListView1.Items.Clear()


        ' These are parallel lists: entry i of each comes from the same issueorder row, and list
        ' row i is addressed with the same i in every later pass.
        Dim osno As List(Of String)
        Dim tno As List(Of Integer)
        Dim starbale As List(Of Integer)
        starbale = New List(Of Integer)
        tno = New List(Of Integer)
        osno = New List(Of String)
        Dim carNo As String
        Dim flg As Boolean = False
        Dim slp As Integer = 0

        Dim sql2 As String
        Dim comm As MySqlCommand
        Dim comm3 As MySqlCommand
        Dim comm2 As MySqlCommand

        Dim sel As String

        Label11.Visible = True
        Label3.Visible = True
        Label16.Visible = False
        ' The shared strsz list is emptied here and refilled in the size pass.
        strsz.Clear()
        osno.Clear()
        sel = "select tno,startbale,osno from issueorder where id=@id and slipno=@slipno "

        comm = New MySqlCommand(sel, con)
        comm.Parameters.AddWithValue("@id", txtId.Text)
        comm.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
        Dim reader As MySqlDataReader = comm.ExecuteReader

        While reader.Read

            tno.Add(reader.GetValue(0))
            starbale.Add(reader.GetValue(1))
            osno.Add(reader.GetString(2))
        End While
        reader.Close()

        For i = 0 To tno.Count - 1
            slp = 0
            flg = False

            sel = "select * from issueorder where osno=@osno and id=@id and slipno=@slipno and tno=@tno and startbale=@startbale"

            comm = New MySqlCommand(sel, con)
            comm.Parameters.AddWithValue("@osno", osno.Item(i))
            comm.Parameters.AddWithValue("@id", txtId.Text)
            comm.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            comm.Parameters.AddWithValue("@tno", CStr(tno.Item(i)))
            comm.Parameters.AddWithValue("@startbale", CStr(starbale.Item(i)))
            reader = comm.ExecuteReader

            While reader.Read
                slp = slp + 1
                If flg = False Then
                    ' carNo comes from column 7 of the first matching row only and is reused for
                    ' any later rows in this inner loop.
                    carNo = reader.GetValue(7)
                    flg = True
                End If

                sel = reader.GetValue(8)
                ListView1.Items.Add(reader.GetString(3))

                ' Subitem layout used elsewhere: 0 is column 3, the quantity that removal
                ' subtracts. 1 and 12 hold the bale label carNo-column 8, so "C" and 12 give
                ' "C-12". 2–4 and 6 are filled later with quality, design, colour and shape. 5 is
                ' column 10, matched as siz for rates. 7 and 21 are column 6, 11 is tno, 13 is the
                ' collection, 15 is osno, 16 is column 2, 17 is column 9, 18–19 are rates and 20
                ' is column 5.
                ListView1.Items(i).SubItems.Add(carNo & "-" & sel)
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(reader.GetString(10))
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(reader.GetValue(6))
                ListView1.Items(i).SubItems.Add("0.00")
                ListView1.Items(i).SubItems.Add("0.00")
                ListView1.Items(i).SubItems.Add("---")

                ListView1.Items(i).SubItems.Add(tno.Item(i))
                ListView1.Items(i).SubItems.Add(carNo & "-" & sel)
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(osno.Item(i))
                ListView1.Items(i).SubItems.Add(reader.GetValue(2))
                ListView1.Items(i).SubItems.Add(reader.GetValue(9))
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(" ")
                ListView1.Items(i).SubItems.Add(reader.GetValue(5))
                ListView1.Items(i).SubItems.Add(reader.GetValue(6))
            End While
            dtpDD.Text = reader.GetValue(9)
            lblIssueDate.Text = reader.GetValue(2)
            reader.Close()
        Next

        'for getting the quality design and color from the database
        For i = 0 To tno.Count - 1

            ' CheckBox4 picks the source. Unchecked reads isudetails, matching wf to tno plus slip
            ' and id; checked reads sheetdetails by osno and tno. All four parameters are added in
            ' either case, and the last row read fills columns 2–4.
            If CheckBox4.Checked = False Then
                sql2 = "select quality, ph, wp from isudetails where osno=@osno and wf=@tno and slipno=@slipno and id =@id"
            Else



                sql2 = "select quality, design, color from sheetdetails where osno=@osno and tno=@tno"


            End If

            comm3 = New MySqlCommand(sql2, con)
            comm3.Parameters.AddWithValue("@osno", osno.Item(i))
            comm3.Parameters.AddWithValue("@tno", CStr(tno.Item(i)))
            comm3.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            comm3.Parameters.AddWithValue("@id", txtId.Text)
            Dim reader3 As MySqlDataReader = comm3.ExecuteReader

            While reader3.Read

                ListView1.Items(i).SubItems(2).Text = reader3.GetValue(0)
                ListView1.Items(i).SubItems(3).Text = reader3.GetValue(1)
                ListView1.Items(i).SubItems(4).Text = reader3.GetString(2)
            End While

            reader3.Close()

            sel = "select shape,siz from sheetdetails where osno=@osno and tno=@tno"

            comm2 = New MySqlCommand(sel, con)
            comm2.Parameters.AddWithValue("@osno", osno.Item(i))
            comm2.Parameters.AddWithValue("@tno", CStr(tno.Item(i)))
            Dim reader2 As MySqlDataReader = comm2.ExecuteReader

            While reader2.Read

                ' strsz gains one entry per row read across every i, so its positions match list
                ' rows only when each lookup returns exactly one row.
                strsz.Add(reader2.GetString(1))
                ListView1.Items(i).SubItems(6).Text = reader2.GetString(0)
            End While
            reader2.Close()

        Next

        For i = 0 To tno.Count - 1

            ' The collection is matched on the quality, design and colour that the previous pass
            ' wrote into the row, so this pass has to come after it.
            sel = "select collectionno from collection where quality=@quality and design=@design and color=@color"
            Dim comm5 As New MySqlCommand(sel, con)
            comm5.Parameters.AddWithValue("@quality", ListView1.Items(i).SubItems(2).Text)
            comm5.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
            comm5.Parameters.AddWithValue("@color", ListView1.Items(i).SubItems(4).Text)
            Dim reader5 As MySqlDataReader = comm5.ExecuteReader

            ' There is a single Read. When no row matches, GetValue throws and the Catch blanks
            ' column 13.
            reader5.Read()
            Try
                ListView1.Items(i).SubItems(13).Text = reader5.GetValue(0)
            Catch ex As Exception
                ListView1.Items(i).SubItems(13).Text = ""
            End Try

            reader5.Close()

        Next


        For i = 0 To tno.Count - 1

            ' Rates are matched on quality, design and size already shown in the row. Columns 3 and 5
            ' of the first matching row are used, and a missing row leaves both rate columns blank.
            sel = "select * from isumasterrate where osno=@osno and slipno=@slipno and id=@id and qlty=@qlty and design=@design and siz=@siz"

            Dim comm5 As New MySqlCommand(sel, con)
            comm5.Parameters.AddWithValue("@osno", osno.Item(i))
            comm5.Parameters.AddWithValue("@slipno", txtSlipNo.Text)
            comm5.Parameters.AddWithValue("@id", txtId.Text)
            comm5.Parameters.AddWithValue("@qlty", ListView1.Items(i).SubItems(2).Text)
            comm5.Parameters.AddWithValue("@design", ListView1.Items(i).SubItems(3).Text)
            ' siz comes from column 5, which holds issueorder column 10, not from strsz.
            comm5.Parameters.AddWithValue("@siz", ListView1.Items(i).SubItems(5).Text)
            Dim reader5 As MySqlDataReader = comm5.ExecuteReader

            reader5.Read()
            Try
                ListView1.Items(i).SubItems(18).Text = reader5.GetValue(3)
                ListView1.Items(i).SubItems(19).Text = reader5.GetValue(5)

            Catch ex As Exception
                ListView1.Items(i).SubItems(18).Text = ""
                ListView1.Items(i).SubItems(19).Text = ""
            End Try

            reader5.Close()

        Next
        ' updateQnty is called only after every column has been filled.
        updateQnty()


    End Function

End Class
