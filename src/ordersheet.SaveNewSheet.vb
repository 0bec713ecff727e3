' Saves a new order sheet from the form's list view into MySQL and keeps related lookup tables
' filled. Button2_Click checks the header boxes and fills the quality, design, size, color and
' shape lookups through distinctQDSCS. After the user confirms, it calls update_Data or SaveData,
' makes sure the buyer code exists and opens a fresh form. SaveData writes one ordersheet header,
' then for each list row a sheetdetails row and an orderoptions row keyed by tno = row index + 1,
' plus a collection row when one is needed. Every method here reads the same list view column
' positions, so moving a column changes what each table receives.
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Microsoft.Office.Interop


Partial Public Class ordersheet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes order sheet rows to a text file in the data folder. When the list holds exactly one
    ''' row, it first overwrites the status file with "1" and rewrites ostemp with the header
    ''' fields. It then appends the row at the form-level index i and moves i on by one, so each
    ''' call writes the next row. The row's columns are written in the order 0–5, then 8, 7, 6.
    ''' </summary>
    Function addToTemp() As Boolean
        Dim tempfile As String = Application.StartupPath & "\data\tempstatus.exe"
        Dim file As String = Application.StartupPath & "\data\ostemp.exe"
        Dim holdstyle As String
        ' Gives the checked unit radio button a one-letter code for the header line, e.g. rdFeet
        ' gives "F".
        If rdMeter.Checked = True Then
            holdstyle = "M"
        ElseIf rdFeet.Checked = True Then
            holdstyle = "F"
        ElseIf RadioButton1.Checked = True Then
            holdstyle = "Y"
        ElseIf RadioButton2.Checked = True Then
            holdstyle = "I"
        ElseIf RadioButton3.Checked = True Then
            holdstyle = "P"
        End If
        ' A count of one means this is the first row, so both files start fresh with Output mode
        ' before any rows are appended.
        If list.Items.Count = 1 Then
            ' Closing file number 1 before each FileOpen frees the handle in case an earlier write
            ' left it open.
            FileClose(1)
            FileOpen(1, tempfile, OpenMode.Output)
            Write(1, "1")
            FileClose(1)
            FileOpen(1, file, OpenMode.Output)
            Write(1, txtordersheet.Text, txtpono.Text, txtbuyercode.Text, holdstyle, txtdate.Text, txtdd.Text)
            FileClose(1)
        End If
        FileClose(1)
        FileOpen(1, file, OpenMode.Append)
        Dim ok As String = EOF(1)
        Write(1, list.Items(i).Text, list.Items(i).SubItems(1).Text, list.Items(i).SubItems(2).Text, list.Items(i).SubItems(3).Text, list.Items(i).SubItems(4).Text, list.Items(i).SubItems(5).Text, list.Items(i).SubItems(8).Text, list.Items(i).SubItems(7).Text, list.Items(i).SubItems(6).Text)
        i = i + 1
        FileClose(1)
    End Function



    ''' <summary>
    ''' Saves or updates the sheet shown in the list. Any exception inside the outer Try shows one
    ''' generic message, and the code after it still resets totqnty and reopens the form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If list.Items.Count = 0 Then
                MsgBox("Please Create An Order Sheet To Save!", MsgBoxStyle.Exclamation, "Order Sheet")
                Exit Sub
            End If
            ' When PONO_IMP is True the save stops here and focus goes to the PO box, whatever the
            ' box holds. Otherwise an empty PO number is stored as "0".
            If PONO_IMP = True Then
                MsgBox("Please Enter P.O. No.", MsgBoxStyle.Exclamation, "Required")
                txtpono.Focus()
                Exit Sub
            Else
                If txtpono.Text = "" Then
                    txtpono.Text = "0"
                End If
            End If
            If txtordersheet.Text = "" Then
                MsgBox("Please Enter Order Sheet No.", MsgBoxStyle.Exclamation, "Required")
                txtordersheet.Focus()
                Exit Sub
            End If
            If txtbuyercode.Text = "" Then
                MsgBox("Please Enter Buyer Code!", MsgBoxStyle.Exclamation, "Required")
                txtbuyercode.Focus()
                Exit Sub
            End If
            ' These three calls run before the confirmation prompt. Their lookup inserts therefore
            ' happen even when the user answers No.
            distinctQDSCS()
            FindStartEndBale()
            FindLen()

            ' CheckBox1 picks the path: when checked, the existing sheet is updated through
            ' update_Data; when unchecked, a new one is inserted through SaveData.
            If CheckBox1.Checked = True Then
                Dim msgans As DialogResult
                msgans = MsgBox("Are you sure to update data?", MsgBoxStyle.YesNo, "Conformation")
                If msgans = Windows.Forms.DialogResult.Yes Then
                    update_Data()
                End If

            ElseIf CheckBox1.Checked = False Then
                Dim msgans As DialogResult
                msgans = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")
                If msgans = Windows.Forms.DialogResult.Yes Then
                    SaveData()
                End If
            End If

            If txtbuyercode.Text = "" Then
                GoTo finish
            End If
            Dim apple As Integer = 0
            Dim newapple As String
            Dim newapple1 As String

            newapple1 = 0


            ' Checks whether the buyer code is already stored. If no row comes back, newapple
            ' stays Nothing, the comparison with the box text fails and apple stays 0, so the
            ' buyer gets inserted.
            Dim sqd As String = "select bcode from buyer where bcode=@bcode"
            Dim sqc As New MySqlCommand(sqd, con)
            sqc.Parameters.AddWithValue("@bcode", txtbuyercode.Text)
            Dim sdr As MySqlDataReader = sqc.ExecuteReader
            While sdr.Read
                newapple = sdr.GetString(0)
            End While
            newapple1 = txtbuyercode.Text
            If newapple = newapple1 Then
                apple = 1
            End If

            sdr.Close()

            If apple = 0 Then

                Try
                    Dim sql1 As Object
                    ' Adds a buyer row with only the code filled and placeholder text in the other
                    ' nine columns. Any insert error is swallowed.
                    sql1 = "insert into buyer values(@bcode,'""','""','""','""','""','""','""','""','""')"
                    Dim cmd1 As New MySqlCommand(sql1, con)
                    cmd1.Parameters.AddWithValue("@bcode", txtbuyercode.Text)
                    cmd1.ExecuteNonQuery()
                Catch ex As Exception
                End Try
            End If
finish:
            ' Reached both after a save and when the buyer box is empty. Bale numbers are
            ' generated and the list is cleared before the form is replaced.
            createBaleNo()
            list.Items.Clear()
        Catch
            MsgBox("Unable To Save Or Update Data", MsgBoxStyle.Information)
        End Try
        totqnty = 0
        ' ShowDialog blocks, so this form is hidden and closed only after the new ordersheet form
        ' is closed.
        Dim a As New ordersheet
        a.ShowDialog()
        Me.Hide()
        Me.Close()
        a.Focus()
    End Sub

    ''' <summary>
    ''' Inserts the sheet's start and completion dates keyed by order sheet and PO number. Any
    ''' failure is ignored and nothing is reported.
    ''' </summary>
    Function SaveOsDates() As Boolean
        Try
            Dim sql As String

            sql = "insert into osdates(osno,pono,ostart,ocomp) values(@osno,@pono,@ostart,@ocomp)"

            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd.Parameters.AddWithValue("@pono", txtpono.Text)
            cmd.Parameters.AddWithValue("@ostart", ostart.Text)
            cmd.Parameters.AddWithValue("@ocomp", ocomp.Text)
            cmd.ExecuteNonQuery()
        Catch ex As Exception
        End Try
    End Function

    ''' <summary>
    ''' For each value in tnov, searches list rows 0 to listRow for a match in column 12. When none
    ''' is found, every sheetdetails row with that tno is deleted. tpresent is reset for each value
    ''' so an earlier match does not carry over.
    ''' </summary>
    Function delete_StockTno() As Boolean
        Dim tpresent As Boolean = False
        For i As Integer = 0 To tnov.Count - 1
            tpresent = False
            For j As Integer = 0 To listRow
                If tnov(i) = list.Items(j).SubItems(12).Text Then
                    tpresent = True
                End If
            Next
            If tpresent = False Then
                Dim sql11 As String = "delete from sheetdetails where tno=@tno"
                Dim cmd11 As New MySqlCommand(sql11, con)
                cmd11.Parameters.AddWithValue("@tno", tnov(i))
                cmd11.ExecuteNonQuery()
            End If
        Next
    End Function

    ''' <summary>
    ''' Offers each list row's quality (column 0), design (1), size (3), color (2) and shape (4) to
    ''' its lookup table. Each insert has its own Try, so a rejected value does not stop the other
    ''' lookups or later rows.
    ''' </summary>
    Function distinctQDSCS() As Boolean
        For i As Integer = 0 To list.Items.Count - 1
            Try
                Dim sql3 As Object
                sql3 = "insert into quality values(@value)"
                Dim cmd3 As New MySqlCommand(sql3, con)
                cmd3.Parameters.AddWithValue("@value", list.Items(i).Text)
                cmd3.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                Dim sql4 As Object
                sql4 = "insert into design values(@value)"
                Dim cmd4 As New MySqlCommand(sql4, con)
                cmd4.Parameters.AddWithValue("@value", list.Items(i).SubItems(1).Text)
                cmd4.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                Dim sql5 As Object
                sql5 = "insert into siz values(@value)"
                Dim cmd5 As New MySqlCommand(sql5, con)
                cmd5.Parameters.AddWithValue("@value", list.Items(i).SubItems(3).Text)
                cmd5.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                Dim sql6 As Object
                sql6 = "insert into color values(@value)"
                Dim cmd6 As New MySqlCommand(sql6, con)
                cmd6.Parameters.AddWithValue("@value", list.Items(i).SubItems(2).Text)
                cmd6.ExecuteNonQuery()
            Catch ex As Exception
            End Try
            Try
                Dim sql7 As Object
                sql7 = "insert into shape values(@value)"
                Dim cmd7 As New MySqlCommand(sql7, con)
                cmd7.Parameters.AddWithValue("@value", list.Items(i).SubItems(4).Text)
                cmd7.ExecuteNonQuery()
            Catch ex As Exception
            End Try
        Next
    End Function

    ''' <summary>
    ''' Inserts the header first. If that fails, the method returns before any detail rows are
    ''' written. A MySqlException gets the duplicate-number message. Other errors get a timestamped
    ''' entry in data\error.log, where the message is written twice.
    ''' </summary>
    Function SaveData() As Boolean
        Try
            Dim sql As String

            ' The constants 0 in this insert are filled by the database column order, so the value
            ' list must stay aligned with the ordersheet table's columns.
            sql = "insert into ordersheet values(@osno,@odate,@bcode,@totqnty,0,@len,@pono,@strtbale,@enbale,@dd,@ostart,@ocomp,0)"

            Dim cmd As New MySqlCommand(sql, con)
            cmd.Parameters.AddWithValue("@osno", txtordersheet.Text)
            cmd.Parameters.AddWithValue("@odate", txtdate.Text)
            cmd.Parameters.AddWithValue("@bcode", txtbuyercode.Text)
            cmd.Parameters.AddWithValue("@totqnty", TotQuantity)
            cmd.Parameters.AddWithValue("@len", CStr(len))
            cmd.Parameters.AddWithValue("@pono", txtpono.Text)
            cmd.Parameters.AddWithValue("@strtbale", CStr(StrtBale))
            cmd.Parameters.AddWithValue("@enbale", CStr(EnBale))
            cmd.Parameters.AddWithValue("@dd", txtdd.Text)
            cmd.Parameters.AddWithValue("@ostart", ostart.Text)
            cmd.Parameters.AddWithValue("@ocomp", ocomp.Text)
            cmd.ExecuteNonQuery()
        Catch ex As MySqlException
            MsgBox("Error While Saving Data!" & vbCr & "This May Be Due To Duplicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
            Exit Function
        Catch ex As Exception
            MsgBox("An Unknown Error Occuerd While Trying To Save Data!", MsgBoxStyle.Critical, "Error")
            Dim filepath As String = Application.StartupPath & "\data\error.log"
            FileOpen(1, filepath, OpenMode.Append)
            Dim ok As String = EOF(1)
            WriteLine(1, Date.Now.ToString)
            WriteLine(1, "Order Sheet")
            WriteLine(1, ex.Message)
            WriteLine(1, ex.Message)
            WriteLine(1, "-----------------------------------------------------")
            FileClose(1)
            MsgBox("Error Recorded In Log File!", MsgBoxStyle.Exclamation, "Log")
            Exit Function
        End Try

        ' i is declared outside the loop so the catch below still knows which row was being
        ' written when the error happened.
        Dim i As Integer = 0
        Try

            For i = 0 To list.Items.Count - 1
                ' Column 8 holds the average weight. It is kept in the form field avgwt so the
                ' cleanup delete below can match the same value.
                avgwt = list.Items(i).SubItems(8).Text
                Dim sql2 As String
                sql2 = "insert into sheetdetails values(@osno,@siz,@design,@shape,@color,@quantity,@remarks,0,@tno,@startbale,@endbale,'0',@avgwt,0,@quality,@rate)"
                Dim cmd2 As New MySqlCommand(sql2, con)
                cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd2.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                cmd2.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                cmd2.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                cmd2.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                cmd2.Parameters.AddWithValue("@quantity", list.Items(i).SubItems(5).Text)
                cmd2.Parameters.AddWithValue("@remarks", list.Items(i).SubItems(6).Text)
                ' The tno is the 1-based row position, e.g. the third list row is saved as tno 3,
                ' and orderoptions uses the same number.
                cmd2.Parameters.AddWithValue("@tno", i + 1)
                ' Column 7 holds a bale range such as "101 - 150", which is stored as startbale
                ' "101" and endbale "150". When the text has no hyphen, SeperateBales gives
                ' Nothing and an empty string is stored instead.
                cmd2.Parameters.AddWithValue("@startbale", If(SeperateBales(list.Items(i).SubItems(7).Text, 1), ""))
                cmd2.Parameters.AddWithValue("@endbale", If(SeperateBales(list.Items(i).SubItems(7).Text, 2), ""))
                cmd2.Parameters.AddWithValue("@avgwt", avgwt)
                cmd2.Parameters.AddWithValue("@quality", list.Items(i).Text)
                cmd2.Parameters.AddWithValue("@rate", list.Items(i).SubItems(10).Text)
                cmd2.ExecuteNonQuery()

                Dim sql6 As String
                ' Stores columns 12–16 and the production manager for this row under the same osno
                ' and tno as its sheetdetails row.
                sql6 = "insert into orderoptions values(@osno,@tno,@opt12,@opt13,@opt14,@opt15,@prodmangr,@opt16)"
                Dim cmd6 As New MySqlCommand(sql6, con)
                cmd6.Parameters.AddWithValue("@osno", txtordersheet.Text)
                cmd6.Parameters.AddWithValue("@tno", CStr(i + 1))
                cmd6.Parameters.AddWithValue("@opt12", list.Items(i).SubItems(12).Text)
                cmd6.Parameters.AddWithValue("@opt13", list.Items(i).SubItems(13).Text)
                cmd6.Parameters.AddWithValue("@opt14", list.Items(i).SubItems(14).Text)
                cmd6.Parameters.AddWithValue("@opt15", list.Items(i).SubItems(15).Text)
                cmd6.Parameters.AddWithValue("@prodmangr", cmbprodmangr.Text)
                cmd6.Parameters.AddWithValue("@opt16", list.Items(i).SubItems(16).Text)
                cmd6.ExecuteNonQuery()

                ' A non-empty column 9 names a collection. All rows for that collection are read,
                ' and coll becomes 1 as soon as one has the same quality, design and color as this
                ' list row.
                If Not list.Items(i).SubItems(9).Text = "" Then
                    Dim coll As String = 0
                    Dim total As String = 0
                    Dim design1 As String = 0
                    Dim color1 As String = 0
                    Dim quality1 As String
                    Dim design As String
                    Dim color As String
                    Dim sqlt As String = "select quality,design,color from collection where collectionno=@collno"
                    Dim sqlc As New MySqlCommand(sqlt, con)
                    sqlc.Parameters.AddWithValue("@collno", list.Items(i).SubItems(9).Text)
                    Dim sqlr As MySqlDataReader = sqlc.ExecuteReader
                    While sqlr.Read()
                        quality1 = sqlr.GetString(0)
                        design = sqlr.GetString(1)
                        color = sqlr.GetString(2)
                        total = list.Items(i).Text
                        design1 = list.Items(i).SubItems(1).Text
                        color1 = list.Items(i).SubItems(2).Text
                        If quality1 = total And design = design1 And color = color1 Then
                            coll = 1
                            Exit While
                        End If
                    End While
                    sqlr.Close()

                    ' No matching combination was found, so a new collection row is added with
                    ' size and shape as well. An insert error is ignored.
                    If coll = 0 Then
                        Try
                            Dim sql1 As Object
                            sql1 = "insert into collection values(@collno, @quality, @design, @siz, @color, @shape)"
                            Dim cmd1 As New MySqlCommand(sql1, con)
                            cmd1.Parameters.AddWithValue("@collno", list.Items(i).SubItems(9).Text)
                            cmd1.Parameters.AddWithValue("@quality", list.Items(i).Text)
                            cmd1.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                            cmd1.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                            cmd1.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                            cmd1.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                            cmd1.ExecuteNonQuery()
                        Catch ex As Exception
                        End Try
                    End If
                End If
            Next
        Catch ex As MySqlException
            ' When txtdd is visible, removes the header and the sheetdetails row built from row i.
            ' Each column is matched, so that row is deleted only if it was written exactly as
            ' built. If the cleanup itself fails, both error messages are logged.
            MsgBox("Error While Saving Data!" & vbCr & "This May Be Due To Dublicate Order Sheet No.!", MsgBoxStyle.Critical, "Error")
            If txtdd.Visible = True Then
                Try
                    Dim sql11 As String = "delete from ordersheet where osno=@osno"
                    Dim cmd11 As New MySqlCommand(sql11, con)
                    cmd11.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd11.ExecuteNonQuery()

                    Dim sql2 As String = "delete from sheetdetails where osno=@osno and siz=@siz and design=@design  and  shape=@shape and color=@color and quantity=@quantity  and remarks=@remarks and isueqnty=0  and tno=@tno and startbale=@startbale and endbale=@endbale and maxissuebale= '0'  and avgwt=@avgwt and recqnty=0  and quality=@quality and rate=@rate"
                    Dim cmd2 As New MySqlCommand(sql2, con)
                    cmd2.Parameters.AddWithValue("@osno", txtordersheet.Text)
                    cmd2.Parameters.AddWithValue("@siz", list.Items(i).SubItems(3).Text)
                    cmd2.Parameters.AddWithValue("@design", list.Items(i).SubItems(1).Text)
                    cmd2.Parameters.AddWithValue("@shape", list.Items(i).SubItems(4).Text)
                    cmd2.Parameters.AddWithValue("@color", list.Items(i).SubItems(2).Text)
                    cmd2.Parameters.AddWithValue("@quantity", list.Items(i).SubItems(5).Text)
                    cmd2.Parameters.AddWithValue("@remarks", list.Items(i).SubItems(6).Text)
                    cmd2.Parameters.AddWithValue("@tno", i + 1)
                    cmd2.Parameters.AddWithValue("@startbale", If(SeperateBales(list.Items(i).SubItems(7).Text, 1), ""))
                    cmd2.Parameters.AddWithValue("@endbale", If(SeperateBales(list.Items(i).SubItems(7).Text, 2), ""))
                    cmd2.Parameters.AddWithValue("@avgwt", avgwt)
                    cmd2.Parameters.AddWithValue("@quality", list.Items(i).Text)
                    cmd2.Parameters.AddWithValue("@rate", list.Items(i).SubItems(10).Text)
                    cmd2.ExecuteNonQuery()
                Catch ex1 As Exception
                    Dim filepath As String = Application.StartupPath & "\data\error.log"
                    FileOpen(1, filepath, OpenMode.Append)
                    Dim ok As String = EOF(1)
                    WriteLine(1, Date.Now.ToString)
                    WriteLine(1, "Order Sheet")
                    WriteLine(1, ex.Message)
                    WriteLine(1, ex1.Message)
                    WriteLine(1, "-----------------------------------------------------")
                    FileClose(1)
                    MsgBox("Error Recorded In Log File!", MsgBoxStyle.Exclamation, "Log")
                    Exit Try
                End Try
            End If
            ' Leaving here skips the success message, which is shown only when every row was
            ' written.
            Exit Function
        End Try
        MsgBox("Data Saved Successfully!", MsgBoxStyle.Information, "Done")
    End Function
    ''' <summary>
    ''' Splits a range string at its first hyphen and trims both sides. BalePos 1 gives the part
    ''' before it and BalePos 2 the part after, e.g. "5-9" gives "5" or "9". With no hyphen, or a
    ''' BalePos other than 1 or 2, the result is Nothing.
    ''' </summary>
    Function SeperateBales(ByVal strBales As String, ByVal BalePos As Int16) As String
        Dim StartBale As String
        Dim EndBale As String
        Dim len As Int16 = strBales.Length
        Dim x As Int16
        For x = 1 To len
            If Mid(strBales, x, 1) = "-" Then
                StartBale = Trim(Mid(strBales, 1, x - 1))
                EndBale = Trim(Mid(strBales, x + 1))
                Exit For
            End If
        Next
        If BalePos = 1 Then
            SeperateBales = StartBale
        ElseIf BalePos = 2 Then
            SeperateBales = EndBale
        End If
    End Function

    ''' <summary>
    ''' Multiplying the text by 1 forces a numeric conversion, so text such as "12a" throws, turns
    ''' the box maroon and leaves the bale box unchanged. A valid number such as "12" resets the
    ''' color and fills txtBales from GenerateBaleNos; if that throws, the bale box is cleared.
    ''' </summary>
    Private Sub txtquantity_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtquantity.TextChanged
        Dim num As Integer
        Try
            num = txtquantity.Text * 1
            txtquantity.BackColor = Color.White
        Catch
            txtquantity.BackColor = Color.Maroon
            Exit Sub
        End Try
        Try
            txtBales.Text = GenerateBaleNos(txtquantity.Text)
        Catch
            txtBales.Text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Same numeric check as the quantity box, marking bad input in maroon, but nothing else is
    ''' derived from the weight.
    ''' </summary>
    Private Sub txtweight_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtweight.TextChanged
        Dim num As Integer
        Try
            num = txtweight.Text * 1
            txtweight.BackColor = Color.White
        Catch
            txtweight.BackColor = Color.Maroon
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Pressing Enter in the buyer code box moves focus to the production manager combo box.
    ''' </summary>
    Private Sub txtbuyercode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtbuyercode.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbprodmangr.Focus()
        End If
    End Sub
End Class
