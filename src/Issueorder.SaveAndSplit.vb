' Drives the carpet issue screen. Choosing a line in the order list fills the entry boxes and
' rebuilds the material lists. The save button either saves the issue or splits the listed lines
' into a sub job order. Selecting a line resets the shared counters len and z, and then
' transferMaterials and seperateMaterial grow the matArr1 totals line by line, so within one
' selection pass they must run in that order. After saving, the contractor id is added to the
' contractor table when it is not yet there, and a fresh copy of the form is opened. The split
' writes its rows inside one database transaction on the shared connection.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer


    Private Sub list_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles list.KeyDown
        ' Enter in the list moves straight to the quantity box, so the next value can be typed
        ' without the mouse.
        If e.KeyCode = Keys.Return Then
            txtquantity.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Both branches load the selected line's columns into the edit boxes and rebuild the
    ''' materials. The CheckBox4 branch also takes the bale text and leaves quantity blank for
    ''' typing. The other branch copies the line's quantity and can set the unit radio buttons from
    ''' the order sheet.
    ''' </summary>
    Private Sub list_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles list.SelectedIndexChanged
        If CheckBox4.Checked Then
            listMaterials.Items.Clear()
            listGucchi.Items.Clear()
            Dim cr As MySqlDataReader
            ' len counts material slots and z counts used slots across every selected line. Both
            ' are shared with transferMaterials and seperateMaterial, so they restart at zero each
            ' time the selection changes.
            len = 0
            z = 0

            Dim member_Index As Integer
            For Each member_Index In list.SelectedIndices
                memberIndex = member_Index
                pre_CarpetNo = list.Items(member_Index).SubItems(1).Text
                txtBaleNo.Text = list.Items(member_Index).SubItems(1).Text
                txtquantity.Text = ""
                qunt = list.Items(member_Index).Text
                txtissuesize.Text = list.Items(member_Index).SubItems(6).Text
                txtrate.Text = list.Items(member_Index).SubItems(9).Text
                txtComission.Text = list.Items(member_Index).SubItems(11).Text
                txtqltchng.Text = list.Items(member_Index).SubItems(3).Text
                txtdsgnchng.Text = list.Items(member_Index).SubItems(4).Text
                txtcolorchg.Text = list.Items(member_Index).SubItems(5).Text

                Try
                    ' Columns 14 and 15 can be absent on shorter rows. The SubItems access then
                    ' throws, and the dates keep their previous values.
                    datfrom.Text = list.Items(member_Index).SubItems(14).Text
                    datto.Text = list.Items(member_Index).SubItems(15).Text
                Catch ex As Exception

                End Try

                quality = list.Items(member_Index).SubItems(3).Text
                design = list.Items(member_Index).SubItems(4).Text
                color = list.Items(member_Index).SubItems(5).Text
                tnoVar = list.Items(member_Index).SubItems(13).Text
                ' transferMaterials appends to listMaterials, so with several selected lines their
                ' material rows follow one another in the order of the selection.
                transferMaterials(quality, design, list.Items(member_Index).SubItems(5).Text)
                seprateBale(list.Items(member_Index).SubItems(1).Text)

                ' Without SHOW_KHAP_SIZE the issue size is also the master size. Otherwise the
                ' sizesetting row whose khap equals that size supplies it. When no row comes back,
                ' Read returns False and GetValue throws, so the catch falls back to the issue
                ' size.
                If Not SHOW_KHAP_SIZE Then
                    txtmastersize.Text = list.Items(member_Index).SubItems(6).Text
                Else
                    Dim command1 As MySqlCommand = New MySqlCommand("select ms from sizesetting where khap=@khap", con)
                    command1.Parameters.AddWithValue("@khap", list.Items(member_Index).SubItems(6).Text)
                    Try
                        cr = command1.ExecuteReader
                        cr.Read()
                        txtmastersize.Text = cr.GetValue(0)
                        cr.Close()
                    Catch ex As Exception
                        txtmastersize.Text = list.Items(member_Index).SubItems(6).Text
                    Finally
                        cr.Close()
                    End Try
                End If
            Next
            ' After the loop member_Index still holds the last selected index, so only that line
            ' is unchecked. The count guard skips this when nothing is selected.
            If list.SelectedIndices.Count > 0 Then list.Items(member_Index).Checked = False
        Else
            listMaterials.Items.Clear()
            listGucchi.Items.Clear()
            Dim cr As MySqlDataReader
            len = 0
            z = 0

            Dim member_Index As Integer
            For Each member_Index In list.SelectedIndices
                memberIndex = member_Index
                txtquantity.Text = list.Items(member_Index).Text
                qunt = list.Items(member_Index).Text
                txtissuesize.Text = list.Items(member_Index).SubItems(6).Text
                txtrate.Text = list.Items(member_Index).SubItems(9).Text
                txtComission.Text = list.Items(member_Index).SubItems(11).Text
                txtqltchng.Text = list.Items(member_Index).SubItems(3).Text
                txtdsgnchng.Text = list.Items(member_Index).SubItems(4).Text
                txtcolorchg.Text = list.Items(member_Index).SubItems(5).Text

                Try
                    datfrom.Text = list.Items(member_Index).SubItems(14).Text
                    datto.Text = list.Items(member_Index).SubItems(15).Text
                Catch ex As Exception

                End Try

                quality = list.Items(member_Index).SubItems(3).Text
                design = list.Items(member_Index).SubItems(4).Text
                color = list.Items(member_Index).SubItems(5).Text
                tnoVar = list.Items(member_Index).SubItems(13).Text
                transferMaterials(quality, design, list.Items(member_Index).SubItems(5).Text)
                seprateBale(list.Items(member_Index).SubItems(1).Text)

                If Not SHOW_KHAP_SIZE Then
                    txtmastersize.Text = list.Items(member_Index).SubItems(6).Text
                Else
                    Dim command1 As MySqlCommand = New MySqlCommand("select ms from sizesetting where khap=@khap", con)
                    command1.Parameters.AddWithValue("@khap", list.Items(member_Index).SubItems(6).Text)
                    Try
                        cr = command1.ExecuteReader
                        cr.Read()
                        txtmastersize.Text = cr.GetValue(0)
                        cr.Close()
                    Catch ex As Exception
                        txtmastersize.Text = list.Items(member_Index).SubItems(6).Text
                    Finally
                        cr.Close()
                    End Try
                End If

                If CheckBox3.Checked = True Then
                    Dim dr As MySqlDataReader = Nothing
                    Try
                        Dim der As String = ""
                        Dim str3 As String = "select len from ordersheet where osno=@osno"
                        Dim da As New MySqlCommand(str3, con)
                        da.Parameters.AddWithValue("@osno", list.Items(member_Index).SubItems(14).Text)
                        dr = da.ExecuteReader
                        While dr.Read()
                            der = dr.GetString(0)
                        End While
                        dr.Close()
                        If der = "M" Then
                            RadioButton1.Checked = True
                            der = "Meter"
                        ElseIf der = "F" Then
                            RadioButton2.Checked = True
                            der = "Feet"
                        ElseIf der = "Y" Then
                            RadioButton5.Checked = True
                            der = "Yard"
                        ElseIf der = "I" Then
                            RadioButton4.Checked = True
                            der = "Inch"
                        ElseIf der = "P" Then
                            rbPcs.Checked = True
                            der = "Piece"
                        End If
                    Catch ex As Exception
                        If dr IsNot Nothing Then dr.Close()
                    End Try
                End If
            Next
            If list.SelectedIndices.Count > 0 Then list.Items(member_Index).Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Keeps the text before the first hyphen of a bale range in listFirstBale. For "12-20" that is
    ''' "12", and text with no hyphen is kept whole.
    ''' </summary>
    Function seprateBale(ByVal bal As String) As Boolean
        Dim Bale As String = bal
        Dim balewords() As String = Bale.Split("-")
        listFirstBale = balewords(0)

    End Function

    ''' <summary>
    ''' Lists the submaterials of one quality, design and color in listMaterials and adds their
    ''' quantities into matArr1 by name. The slot count grows with the rows for the quality and
    ''' design alone.
    ''' </summary>
    Function transferMaterials(ByVal q As String, ByVal d As String, ByVal c As String)
        Dim dr2 As MySqlDataReader

        ' The rows of this line follow those of lines listed before it in the same pass.
        i = listMaterials.Items.Count
        Dim str As String = "select material from materialsetting where quality=@quality and design=@design"
        Dim cmd As New MySqlCommand(str, con)
        cmd.Parameters.AddWithValue("@quality", q)
        cmd.Parameters.AddWithValue("@design", d)
        Dim dr As MySqlDataReader = cmd.ExecuteReader


        Try
            ' This loop only counts rows. len keeps growing across the lines of one selection pass
            ' because only the selection handler resets it.
            While dr.Read
                len = len + 1
            End While
            dr.Close()

            ' VB array bounds are upper bounds, so this gives len+1 rows (0..len) with a name and
            ' a quantity column. The count ignores color, so there are at least as many slots as
            ' the color-filtered rows read below. ReDim drops earlier totals, so the z slots of
            ' lines listed before this one in the same pass are copied back.
            Dim kept(,) As String = matArr1
            ReDim matArr1(len, 1)
            ' Example: a first line with 3 design rows gives len 3 and a 4-row array. If that line
            ' filled z = 2 names, a second line with 2 rows gives len 5 and a 6-row array.
            ' Array.Copy then moves back the 4 flat elements of rows 0 and 1, since both arrays
            ' have two columns and are copied in row order.
            If i > 0 Then Array.Copy(kept, matArr1, z * 2)

            Dim str2 As String = "select submaterial, quantity from materialsetting where quality=@quality and design=@design and color=@color"
            Dim cmd2 As New MySqlCommand(str2, con)
            cmd2.Parameters.AddWithValue("@quality", q)
            cmd2.Parameters.AddWithValue("@design", d)
            cmd2.Parameters.AddWithValue("@color", c)
            dr2 = cmd2.ExecuteReader


            While (dr2.Read())

                ' i began at the earlier item count, so Items(i) is the row just added. Its
                ' quantity becomes the second column and is also folded into matArr1.
                listMaterials.Items.Add(dr2.GetString(0))
                listMaterials.Items(i).SubItems.Add(dr2.GetFloat(1))
                seperateMaterial(dr2.GetString(0), dr2.GetFloat(1))

                i = i + 1
            End While
            dr2.Close()
        Catch ex As Exception
        Finally
            dr.Close()
            dr2.Close()
        End Try

    End Function

    ''' <summary>
    ''' Checks the list, the contractor id and the slip number in turn, and asks for confirmation
    ''' last. A No answer leaves everything unsaved.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If List1.Items.Count = 0 Then
            MsgBox("No Record To Save, Please Select Record in the List.", MsgBoxStyle.Exclamation, "No Data Found")
        ElseIf txtId.Text = "" Then

            MsgBox("Please Select Contrator Id.", MsgBoxStyle.Exclamation, "Contractor Id")

        ElseIf txtSlipNo.Text = "" Then
            MsgBox("Please Enter Slip No.", MsgBoxStyle.Exclamation, "Slip No.")
        ElseIf MsgBox("Are you sure to Issue Carprts ?", MsgBoxStyle.YesNo, "Issue Carpets ") = MsgBoxResult.No Then
            Exit Sub
        Else
            ' With cbSubJobOrder checked, the listed lines are moved to the sub job order instead
            ' of being saved as a new issue.
            If (cbSubJobOrder.Checked = True) Then
                SplitIssueOrder(con)
            Else
                saveData()
            End If


            If Not txtId.Text = "" Then
                Dim c As Integer = 0
                Dim xys As String = 0
                ' abc starts as the query text. When no contractor row comes back it cannot equal
                ' the typed id, so c stays 0 and the id is inserted. Errors from that insert are
                ' ignored.
                Dim abc As String = "select cid from contractor where cid=@cid"
                Dim dae As New MySqlCommand(abc, con)
                dae.Parameters.AddWithValue("@cid", txtId.Text)
                Dim dar As MySqlDataReader = dae.ExecuteReader
                While dar.Read()
                    abc = dar.GetString(0)
                End While
                xys = txtId.Text
                If (abc = xys) Then
                    c = 1
                End If
                dar.Close()
                If c = 0 Then
                    Try

                        Dim abcd As String = "insert into contractor values(@cid,'""','""','""','""','""','""','""','""','""','""','""','""','""','""','""','""')"

                        Dim daee As New MySqlCommand(abcd, con)
                        daee.Parameters.AddWithValue("@cid", txtId.Text)
                        daee.ExecuteNonQuery()
                    Catch ex As Exception
                    End Try

                End If
            End If

            ' A saved split has already opened the fresh screen and closed this one.
            If Not Me.Visible Then Exit Sub
            ' ShowDialog blocks until the new screen is closed, so this form is hidden and closed
            ' only afterwards.
            Dim obj As New Issueorder
            obj.ShowDialog()
            Me.Hide()
            Me.Close()
            obj.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Moves each List1 line to the sub job order inside one transaction. For every line it writes
    ''' the issue order row, its detail and master-rate rows and the matching material rates. It
    ''' then takes the carpets out of the original slip's quantity.
    ''' </summary>
    Private Sub SplitIssueOrder(ByVal con As MySqlConnection)
        If MsgBox("Are you sure to Split Carprts ?", MsgBoxStyle.YesNo, "Split Carpets ") = MsgBoxResult.No Then
            Exit Sub

        Else
            Dim drr As MySqlDataReader
            ' CheckInputField must pass before the transaction starts, so a missing sub job order
            ' leaves the database untouched.
            If Not CheckInputField() Then Exit Sub
            Dim str As String
            ' The original slip number is kept here because the new rows carry the sub job order
            ' number in its place. The quantity update at the end of each line targets this
            ' original slip.
            Dim slipno As String = txtSlipNo.Text
            Dim tran As MySqlTransaction = con.BeginTransaction()

            For i = 0 To List1.Items.Count - 1
                Dim cmdd As MySqlCommand
                Dim unit As String = ""

                ' Column 16 may hold the full unit name or its one-letter code, and both become
                ' the code below. Any other text is written unchanged.
                unit = List1.Items(i).SubItems(16).Text

                Dim Carpets As Integer = List1.Items(i).Text

                str = "select isueqnty, quantity, startbale, endbale, tno, maxissuebale from sheetdetails where osno=@osno and tno=@tno"
                cmdd = New MySqlCommand(str, con)
                cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                cmdd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                Dim new_MasterRate As Integer

                Try
                    drr = cmdd.ExecuteReader
                    While drr.Read
                        new_MasterRate = drr.GetValue(4)
                    End While
                Catch ex As Exception

                Finally
                    drr.Close()
                End Try
                If unit = "Meter" Or unit = "M" Then
                    unit = "M"
                ElseIf unit = "Feet" Or unit = "F" Then
                    unit = "F"
                ElseIf unit = "Yard" Or unit = "Y" Then
                    unit = "Y"
                ElseIf unit = "Inch" Or unit = "I" Then
                    unit = "I"
                ElseIf unit = "Piece" Or unit = "P" Then
                    unit = "P"
                End If

                ' The bale range starts at the number before the hyphen in column 1 and ends at
                ' start plus carpets minus one. For "12-20" with 3 carpets that is 12 to 14. With
                ' 0 or 1 carpet the end equals the start.
                Dim abcd As String = List1.Items(i).SubItems(1).Text
                Dim words() As String = abcd.Split("-")
                Dim firstBale As Integer
                Dim new_Bale As Integer
                firstBale = words(0)
                new_Bale = firstBale

                For j As Integer = 1 To List1.Items(i).Text - 1
                    new_Bale = new_Bale + 1
                Next
                Try
                    ' The sub job order number goes into the slipno column, so the new issue order
                    ' row is keyed by it rather than by the original slip.
                    str = "insert into issueorder(id,osno,dat,quantity,tno,slipno,len,startbale,endbale,dd,paymode) values(@cid, @osno, @dt, @qty, @tno, @subjob, @unit, @startbale, @endbale, @ddat, @size)"
                    cmdd = New MySqlCommand(str, con)
                    cmdd.Parameters.AddWithValue("@cid", txtId.Text)
                    cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdd.Parameters.AddWithValue("@dt", dt.Text)
                    cmdd.Parameters.AddWithValue("@qty", List1.Items(i).Text)
                    cmdd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                    cmdd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                    cmdd.Parameters.AddWithValue("@unit", unit)
                    cmdd.Parameters.AddWithValue("@startbale", CStr(firstBale))
                    cmdd.Parameters.AddWithValue("@endbale", CStr(new_Bale))
                    cmdd.Parameters.AddWithValue("@ddat", ddat.Text)
                    cmdd.Parameters.AddWithValue("@size", List1.Items(i).SubItems(6).Text)
                    cmdd.ExecuteNonQuery()

                    str = "insert into isudetails values(@cid, @osno, @subjob, @quality, @design, @color, @tno, @rate, @comission)"
                    cmdd = New MySqlCommand(str, con)
                    cmdd.Parameters.AddWithValue("@cid", txtId.Text)
                    cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                    cmdd.Parameters.AddWithValue("@quality", List1.Items(i).SubItems(3).Text & " ")
                    cmdd.Parameters.AddWithValue("@design", List1.Items(i).SubItems(4).Text)
                    cmdd.Parameters.AddWithValue("@color", List1.Items(i).SubItems(5).Text)
                    cmdd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                    cmdd.Parameters.AddWithValue("@rate", List1.Items(i).SubItems(9).Text)
                    cmdd.Parameters.AddWithValue("@comission", List1.Items(i).SubItems(11).Text)
                    cmdd.ExecuteNonQuery()
                    firstBale = firstBale + 1

                    str = "insert into isumasterrate values(@cid, @osno, @subjob, @rate, @masterrate, @comission, @quality, @design, @size)"
                    cmdd = New MySqlCommand(str, con)
                    cmdd.Parameters.AddWithValue("@cid", txtId.Text)
                    cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                    cmdd.Parameters.AddWithValue("@rate", List1.Items(i).SubItems(9).Text)
                    cmdd.Parameters.AddWithValue("@masterrate", List1.Items(i).SubItems(15).Text)
                    cmdd.Parameters.AddWithValue("@comission", List1.Items(i).SubItems(11).Text)
                    cmdd.Parameters.AddWithValue("@quality", List1.Items(i).SubItems(3).Text & " ")
                    cmdd.Parameters.AddWithValue("@design", List1.Items(i).SubItems(4).Text)
                    cmdd.Parameters.AddWithValue("@size", List1.Items(i).SubItems(6).Text)
                    cmdd.ExecuteNonQuery()

                    ' Material rates are copied only from listGuchhiHidden rows whose bale text,
                    ' order sheet, slip number and contractor all match this line and the original
                    ' slip. They are stored under the sub job order.
                    For k = 0 To listGuchhiHidden.Items.Count - 1
                        If List1.Items(i).SubItems(1).Text = listGuchhiHidden.Items(k).SubItems(3).Text And List1.Items(i).SubItems(14).Text = listGuchhiHidden.Items(k).SubItems(6).Text And txtSlipNo.Text = listGuchhiHidden.Items(k).SubItems(5).Text And txtId.Text = listGuchhiHidden.Items(k).SubItems(4).Text Then
                            str = "insert into isumatrate values(@cid, @osno, @subjob, @mat, @matqty, @matrate)"
                            cmdd = New MySqlCommand(str, con)
                            cmdd.Parameters.AddWithValue("@cid", txtId.Text)
                            cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                            cmdd.Parameters.AddWithValue("@subjob", txtSubJobOrder.Text)
                            cmdd.Parameters.AddWithValue("@mat", listGuchhiHidden.Items(k).SubItems(0).Text)
                            cmdd.Parameters.AddWithValue("@matqty", listGuchhiHidden.Items(k).SubItems(1).Text)
                            cmdd.Parameters.AddWithValue("@matrate", listGuchhiHidden.Items(k).SubItems(2).Text)
                            cmdd.ExecuteNonQuery()
                        End If
                    Next
                    ' The carpets counted in the new row are subtracted from the original slip's
                    ' issue order row for the same order sheet and line number.
                    str = "update issueorder set quantity=quantity - @carpets where osno=@osno and tno=@tno and slipno=@slipno"
                    cmdd = New MySqlCommand(str, con)
                    cmdd.Parameters.AddWithValue("@carpets", Carpets)
                    cmdd.Parameters.AddWithValue("@osno", List1.Items(i).SubItems(14).Text)
                    cmdd.Parameters.AddWithValue("@tno", List1.Items(i).SubItems(13).Text)
                    cmdd.Parameters.AddWithValue("@slipno", slipno)
                    cmdd.ExecuteNonQuery()
                Catch ex As Exception
                    ' Any failed statement rolls back the transaction begun before the loop and
                    ' leaves without committing. The form stays open.
                    tran.Rollback()
                    MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
                    Exit Sub
                End Try
            Next
            ' Commit happens only after every line has succeeded. The fresh form is then shown
            ' modally, and this one is closed when that form returns.
            tran.Commit()
            MsgBox("Successfully saved", MsgBoxStyle.Information, "Split order sheet")

            Dim obj As New Issueorder
            obj.ShowDialog()
            Me.Hide()
            Me.Close()
            obj.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when List1 has lines and there is a contractor id and a sub job order
    ''' number. Otherwise it shows the matching message and returns the default False. The slip
    ''' number is not checked here because Button2_Click has already required it.
    ''' </summary>
    Private Function CheckInputField() As Boolean
        If List1.Items.Count = 0 Then
            MsgBox("No Record To Save, Please Select Record in the List.", MsgBoxStyle.Exclamation, "No Data Found")
        ElseIf txtId.Text = "" Then
            MsgBox("Please Select Contrator Id.", MsgBoxStyle.Exclamation, "Contractor Id")
        ElseIf txtSubJobOrder.Text = "" Then
            MsgBox("Please Enter sub job order no.", MsgBoxStyle.Exclamation, "Sub job no.")
            txtSubJobOrder.Focus()
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Adds a submaterial quantity into matArr1 under the text before the first space of its name,
    ''' so "Wool 40s" and "Wool 60s" both add to "Wool". A name with no space, or one starting with
    ''' a space, is used whole.
    ''' </summary>
    Function seperateMaterial(ByVal mat As String, ByVal qnty As Decimal) As Boolean
        Dim str As String
        Dim val(100) As Char
        Dim pos As Integer
        Dim x As Integer
        Dim ori As Boolean = False
        Dim space As Boolean = False
        val = mat.ToCharArray
        For pos = 0 To val.Length - 1
            If val(pos) = " " Then
                For x = 0 To pos - 1
                    str = str & val(x)
                    space = True
                Next
                Exit For
            End If
        Next
        If Not space Then
            str = mat
        End If

        ' Rows 0 to len are searched. On a match the quantity is added to that slot; otherwise the
        ' name takes slot z and z moves to the next slot.
        For pos = 0 To len
            If matArr1(pos, 0) = str Then
                ori = True
                matArr1(pos, 1) += Convert.ToDouble(qnty)
                Exit For
            End If
        Next

        If ori = False Then

            matArr1(z, 0) = str
            matArr1(z, 1) = qnty

            z = z + 1
        End If
    End Function
End Class
