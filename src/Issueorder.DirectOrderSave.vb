' Saves a carpet issue order for a weaver and supports the fields around it. btnsav_Click checks
' the required fields, warns when the slip number already exists in issueorder, asks for
' confirmation, calls SaveDataorder, and then adds a sizescale row for the map size if that pair
' is new. Other handlers move focus on Enter, block letters in numeric boxes, and fill fields from
' isudetails, issueorder and purchase by slip or order-sheet number. show_Issued and show_ret
' toggle a material list on and off through the shared counter len. Every query uses the form's
' connection con, and each reader is closed before the next command runs, because a
' MySqlConnection allows only one open reader at a time.
Imports MySql.Data.MySqlClient
Imports System.Data.SqlClient
Imports Microsoft.Office.Interop
Imports Microsoft.Office.Interop.Excel
Imports System.Data
Imports Num2Alpha.Num2Eng

Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inserts each of the five text values into its own one-column lookup table. Each insert has
    ''' its own Try, so a failing insert is silently skipped and the remaining inserts still run. No
    ''' Return is set, so callers always get False.
    ''' </summary>
    Public Function savQDSCS() As Boolean

        Try
            Dim cmd27 As MySqlCommand
            Dim str27 = "insert into quality values(@quality)"
            cmd27 = New MySqlCommand(str27, con)
            cmd27.Parameters.AddWithValue("@quality", txtquality.Text)
            cmd27.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try
            Dim cmd28 As MySqlCommand
            Dim str28 = "insert into design values(@design)"
            cmd28 = New MySqlCommand(str28, con)
            cmd28.Parameters.AddWithValue("@design", txtdesign.Text)
            cmd28.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            Dim cmd29 As MySqlCommand
            Dim str29 = "insert into siz values(@siz)"
            cmd29 = New MySqlCommand(str29, con)
            cmd29.Parameters.AddWithValue("@siz", txtsize.Text)
            cmd29.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            Dim cmd30 As MySqlCommand
            Dim str30 = "insert into color values(@color)"
            cmd30 = New MySqlCommand(str30, con)
            cmd30.Parameters.AddWithValue("@color", txtcolor.Text)
            cmd30.ExecuteNonQuery()
        Catch ex As Exception

        End Try
        Try

            Dim cmd31 As MySqlCommand
            Dim str31 = "insert into shape values(@shape)"
            cmd31 = New MySqlCommand(str31, con)
            cmd31.Parameters.AddWithValue("@shape", txtshape.Text)
            cmd31.ExecuteNonQuery()
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Proposes the next bale number as one more than the largest cno. ExecuteReader is outside the
    ''' Try, so a failing query reaches the caller. An empty table makes max return NULL, GetString
    ''' throws, and CNo stays 0, which gives bale 1. Example: a max of 41 puts 42 in both strtbal
    ''' and endbal.
    ''' </summary>
    Public Function cretBaleNo() As Boolean
        Dim CNo As Integer = 0
        Dim cmd21 As MySqlCommand
        Dim str21 = "select max(cno) from cno"
        cmd21 = New MySqlCommand(str21, con)
        Dim rdr21 As MySqlDataReader = cmd21.ExecuteReader
        Try

            Do While rdr21.Read()
                ' The string returned by GetString is converted to Integer on assignment.
                CNo = rdr21.GetString(0)
            Loop
            rdr21.Close()
        Catch ex As Exception
        Finally
            rdr21.Close()
        End Try

        Dim barno As Integer
        barno = CNo + 1
        strtbal.Text = barno
        endbal.Text = barno


    End Function
    Function chkjobno()

    End Function
    ''' <summary>
    ''' Each check runs in order. The first empty field shows its message, takes focus and ends the
    ''' click, so later fields are not checked until it is filled.
    ''' </summary>
    Private Sub btnsav_Click(sender As Object, e As EventArgs) Handles btnsav.Click
        Try
            If txtquality.Text = "" Then
                MsgBox("Please Enter Quality Field .", MsgBoxStyle.Exclamation, "Required")
                txtquality.Focus()
                Exit Sub
            End If

            If cmbtyp.Text = "" Then
                MsgBox("Please Enter Weaving Type ( Weaving or Contrect ) Field .", MsgBoxStyle.Exclamation, "Required")
                cmbtyp.Focus()
                Exit Sub
            End If
            If txtdesign.Text = "" Then
                MsgBox("Please Enter Design Field .", MsgBoxStyle.Exclamation, "Required")
                txtdesign.Focus()
                Exit Sub
            End If
            If txtcolor.Text = "" Then
                MsgBox("Please Enter Colour Field .", MsgBoxStyle.Exclamation, "Required")
                txtcolor.Focus()
                Exit Sub
            End If
            If txtsize.Text = "" Then
                MsgBox("Please Enter Size Field .", MsgBoxStyle.Exclamation, "Required")
                txtsize.Focus()
                Exit Sub
            End If
            If txtqunt.Text = "" Then
                MsgBox("Please Enter Quantity Field .", MsgBoxStyle.Exclamation, "Required")
                txtqunt.Focus()
                Exit Sub
            End If
            If txtid2.Text = "" Then
                MsgBox("Please Enter Issue to Weaver .", MsgBoxStyle.Exclamation, "Required")
                txtid2.Focus()
                Exit Sub
            End If
            If txtSlipNo2.Text = "" Then
                MsgBox("Please Enter Slip No.", MsgBoxStyle.Exclamation, "Required")
                txtSlipNo2.Focus()
                Exit Sub
            End If

            If txtordersheet2.Text = "" Then
                MsgBox("Please Enter Order Sheet No.", MsgBoxStyle.Exclamation, "Required")
                txtordersheet2.Focus()
                Exit Sub
            End If
            If txtbuyercode.Text = "" Then
                MsgBox("Please Enter Buyer Code!", MsgBoxStyle.Exclamation, "Required")
                txtbuyercode.Focus()
                Exit Sub
            End If
            ' The duplicate check only counts matching rows; the slip number itself is never read.
            Dim str As String
            str = "select slipno from issueorder where slipno=@slipno"
            Dim cmdi As New MySqlCommand(str, con)
            cmdi.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
            Dim rdri As MySqlDataReader = cmdi.ExecuteReader()
            ' exists is declared as a String but holds "True" or "False", and If converts it back
            ' to Boolean.
            Dim exists As String = False
            Dim dialogresult1 As DialogResult
            Try
                While rdri.Read
                    exists = True
                End While

                rdri.Close()
                ' A duplicate slip does not block the save. Answering No ends the click before the
                ' main confirmation, and Button22 is left unchanged.
                If exists Then
                    dialogresult1 = MsgBox("This Purja No is allredy exist do you want to save data?", MsgBoxStyle.YesNo, "Conformation")
                    If (dialogresult1 = Windows.Forms.DialogResult.Yes) Then

                    Else
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                rdri.Close()
            End Try

            Dim dialogresult As DialogResult
            dialogresult = MsgBox("Are you sure to save data?", MsgBoxStyle.YesNo, "Conformation")


            If (dialogresult = Windows.Forms.DialogResult.Yes) Then


                ' SaveDataorder runs before the size-scale step, so the order is already stored if
                ' the sizescale query later throws.
                SaveDataorder()

                Dim x1, y1 As Integer
                If cmbmapsiz.Text <> "" And txtsize.Text <> "" Then

                    Dim cmd As New MySqlCommand
                    Dim Rslt

                    ' The checked radio button picks a unit code. Only "M" divides by 12; every
                    ' other code, including the default "P", multiplies by 30.48.
                    If RadioButton1.Checked = True Then
                        Rslt = "M"
                    ElseIf RadioButton2.Checked = True Then
                        Rslt = "F"
                    ElseIf RadioButton5.Checked = True Then
                        Rslt = "Y"
                    ElseIf RadioButton4.Checked = True Then
                        Rslt = "I"
                    Else
                        Rslt = "P"

                    End If
                    ' Looks for an existing row with this finished size and map size. If one is
                    ' found, no scale row is written.
                    Dim blnFound As Boolean = False
                    Dim str44 As String = "select distinct(msize) from sizescale where  fsize=@fsize and msize=@msize"
                    cmd = New MySqlCommand(str44, con)
                    cmd.Parameters.AddWithValue("@fsize", txtsize.Text)
                    cmd.Parameters.AddWithValue("@msize", cmbmapsiz.Text)
                    Dim rdrS4 As MySqlDataReader = cmd.ExecuteReader
                    Dim n As String

                    ' Only the presence of a row matters, so the loop stops after the first one.
                    Do While rdrS4.Read()
                        blnFound = True
                        Exit Do
                    Loop
                    rdrS4.Close()

                    ' Splits the map size at its first "X" or "x". Text without an X leaves x1 and
                    ' y1 at 0, giving "0 X 0". Non-numeric parts throw, and the outer Catch ends
                    ' the save and shows the error.
                    If blnFound = False Then
                        n = cmbmapsiz.Text
                        Dim i As Integer
                        For i = 1 To n.Length()

                            If Mid(n, i, 1) = "X" Or Mid(n, i, 1) = "x" Then
                                x1 = Trim(Mid(n, 1, i - 1))
                                y1 = Trim(Mid(n, i + 1))
                                Exit For
                            End If
                        Next i
                        ' x1 and y1 are Integers, so each result is rounded on assignment. With M,
                        ' "30 X 36" gives 2.5, which rounds to 2, and 3. With other codes, "5 X 8"
                        ' gives 152.4 and 243.84, which become "152 X 244".
                        If Rslt = "M" Then
                            x1 = x1 / 12
                            y1 = y1 / 12
                        Else
                            x1 = x1 * 30.48
                            y1 = y1 * 30.48
                        End If



                        n = x1 & " X " & y1

                        ' This positional insert depends on the table's column order being msize,
                        ' fsize, scale.
                        str44 = "insert into  sizescale  values(@msize,@fsize,@scale)"
                        cmd = New MySqlCommand(str44, con)
                        cmd.Parameters.AddWithValue("@msize", cmbmapsiz.Text)
                        cmd.Parameters.AddWithValue("@fsize", txtsize.Text)
                        cmd.Parameters.AddWithValue("@scale", n)
                        cmd.ExecuteNonQuery()

                    End If
                End If

                ' Focus returns to the weaver id field, ready for the next entry.
                txtid2.Focus()



            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical, "Error")
        End Try

        ' This is reached only when no validation check exited early, whether the user answered
        ' Yes or No, or an exception was reported.
        Button22.Enabled = True
    End Sub
    Private Sub txtratt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtratt.KeyDown
        ' Pressing Enter here jumps straight to the Save button.
        If e.KeyCode = Keys.Enter Then
            btnsav.Focus()
        End If
    End Sub

    Private Sub txtratt_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtratt.KeyPress
        ' Letters are discarded. Digits, punctuation and control keys such as Backspace still get
        ' through.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtratt_TextChanged(sender As Object, e As EventArgs) Handles txtratt.TextChanged

    End Sub

    Private Sub strtbal_KeyPress(sender As Object, e As KeyPressEventArgs) Handles strtbal.KeyPress
        ' Same letter filter as txtratt, so the start bale stays numeric for the end-bale
        ' calculation.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub strtbal_LostFocus(sender As Object, e As EventArgs) Handles strtbal.LostFocus
        Try


        ' Multiplying by 1 forces numeric conversion so + adds instead of joining strings.
        ' Example: start 42, quantity 10 gives 51, the last of the 10 bales. Non-numeric text
        ' throws, and endbal keeps its old value.
        endbal.Text = strtbal.Text * 1 + txtqunt.Text * 1 - 1
        Catch ex As Exception

        End Try
    End Sub

    Private Sub strtbal_TextChanged(sender As Object, e As EventArgs) Handles strtbal.TextChanged

    End Sub


    Private Sub cmbchallan_KeyDown(sender As Object, e As KeyEventArgs) Handles cmbchallan.KeyDown
        ' Enter triggers the slip-to-id lookup. Leaving the box runs it again through LostFocus,
        ' so a missing slip can show its message twice.
        If e.KeyCode = Keys.Enter Then
            Setid()

        End If
    End Sub
    ''' <summary>
    ''' Finds the weaver id stored for the slip number in cmbchallan and puts it in cmbid. If
    ''' several distinct ids match, the last one read wins. With no match, cmbid is left empty, a
    ''' message is shown and the function returns False. A query error also returns False, but
    ''' without a message.
    ''' </summary>
    Function Setid() As Boolean
        cmbid.Text = ""
        Dim a1 As String

        Dim c1 As Boolean = False
        Dim rdr12 As MySqlDataReader = Nothing
        Try
            Dim str12 As String = "select distinct(id) from issueorder where slipno=@slipno"
            Dim cmd12 As MySqlCommand = New MySqlCommand(str12, con)
            cmd12.Parameters.AddWithValue("@slipno", cmbchallan.Text)
            rdr12 = cmd12.ExecuteReader
            Do While rdr12.Read()
                c1 = True
                a1 = rdr12.GetString(0)
            Loop
            rdr12.Close()
            cmbid.Text = a1
            If c1 = False Then
                MsgBox("Card No Does Not Exists !")
                Return False
            End If
        Catch ex As Exception
            If rdr12 IsNot Nothing Then rdr12.Close()
            Return False
        End Try
        Return True
    End Function
    Private Sub cmbchallan_LostFocus(sender As Object, e As EventArgs) Handles cmbchallan.LostFocus
        Setid()
    End Sub

    Private Sub cmbchallan_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbchallan.SelectedIndexChanged

    End Sub

    Private Sub txtid2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtid2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtSlipNo2.Focus()

        End If
    End Sub

    Private Sub txtid2_LostFocus(sender As Object, e As EventArgs) Handles txtid2.LostFocus
        ' Mirrors the typed weaver id into the print-panel id box.
        Try
            cmbid.Text = txtid2.Text
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtid2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtid2.SelectedIndexChanged

    End Sub

    Private Sub txtSlipNo2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSlipNo2.KeyDown
        ' Enter on the slip number moves to quality, enables Button22 and fills fields from
        ' earlier issue records for that slip.
        If e.KeyCode = Keys.Enter Then
            txtquality.Focus()
            Button22.Enabled = True
            shoisumat()
        End If
    End Sub
    ''' <summary>
    ''' Fills the id, quality, design and colour boxes from isudetails. The columns ph and wp go
    ''' into design and colour, and the last matching row wins. It then copies paymode from
    ''' issueorder into both the size and map-size boxes. A NULL column makes GetString throw, which
    ''' stops filling at that point but leaves earlier boxes set.
    ''' </summary>
    Function shoisumat()
        Dim cmdmn As MySqlCommand
        Dim rdrmn As MySqlDataReader
        Dim strm As String = "select id,quality,ph,wp from isudetails where slipno=@slipno"
        cmdmn = New MySqlCommand(strm, con)
        cmdmn.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
        rdrmn = cmdmn.ExecuteReader
        Try

            While rdrmn.Read
                txtid2.Text = rdrmn.GetString(0)
                txtquality.Text = rdrmn.GetString(1)
                txtdesign.Text = rdrmn.GetString(2)
                txtcolor.Text = rdrmn.GetString(3)
            End While
            rdrmn.Close()
        Catch ex As Exception
            rdrmn.Close()
        End Try
        Try

            Dim strm1 As String
            Dim cmdmn1 As MySqlCommand
            Dim rdrmn1 As MySqlDataReader
            strm1 = "select paymode from issueorder where slipno=@slipno"
            cmdmn1 = New MySqlCommand(strm1, con)
            cmdmn1.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
            rdrmn1 = cmdmn1.ExecuteReader
            Try

                While rdrmn1.Read
                    txtsize.Text = rdrmn1.GetString(0)
                    cmbmapsiz.Text = rdrmn1.GetString(0)
                End While
                rdrmn1.Close()
            Catch ex As Exception
                rdrmn1.Close()

            End Try
        Catch ex As Exception
            rdrmn.Close()
        End Try
    End Function
    Private Sub txtSlipNo2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtSlipNo2.KeyPress
        ' Blocks letters in the slip number, matching the numeric slip lookups.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSlipNo2_LostFocus(sender As Object, e As EventArgs) Handles txtSlipNo2.LostFocus

    End Sub

    Private Sub txtSlipNo2_TextChanged(sender As Object, e As EventArgs) Handles txtSlipNo2.TextChanged

    End Sub

    Private Sub txtordersheet2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtordersheet2.KeyDown
        ' Enter moves from order sheet to buyer code.
        If e.KeyCode = Keys.Enter Then
            txtbuyercode.Focus()
        End If
    End Sub

    Private Sub txtordersheet2_LostFocus(sender As Object, e As EventArgs) Handles txtordersheet2.LostFocus

        sho_Qlyy()
    End Sub
    Function sho_Qlyy() As Boolean

        txtquality.Items.Clear()
        txtquality.Text = ""
        Dim str1 As String
        Dim rdrq As MySqlDataReader = Nothing
        Try
            If txtordersheet2.Text <> "" Then
                str1 = "select distinct(quality) from purchase where osno=@osno"

            Else
                str1 = "select distinct(quality) from purchase "

            End If

            Dim cmdq As MySqlCommand = New MySqlCommand(str1, con)
            cmdq.Parameters.AddWithValue("@osno", txtordersheet2.Text)
            rdrq = cmdq.ExecuteReader
            While rdrq.Read()
                txtquality.Items.Add(rdrq.GetString(0))

                txtquality.AutoCompleteCustomSource.Add(rdrq.GetString(0))

            End While
            rdrq.Close()

        Catch ex As Exception
            If rdrq IsNot Nothing Then rdrq.Close()
        End Try
    End Function

    Private Sub txtordersheet2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtordersheet2.SelectedIndexChanged
    End Sub

    Private Sub Button15_Click(sender As Object, e As EventArgs) Handles Button15.Click
        ' ShowDialog blocks, so Focus runs only after the material form closes.
        Dim frm As New Creatematerial
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub txtgrswt_KeyDown(sender As Object, e As KeyEventArgs) Handles txtgrswt.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnsav.Focus()
        End If
    End Sub

    Private Sub txtgrswt_LostFocus(sender As Object, e As EventArgs) Handles txtgrswt.LostFocus
        Try
            ' Comparing with vbNullString matches an empty box, because VB treats Nothing and ""
            ' as equal strings. An empty gross weight therefore leaves txtweight unchanged.
            If txtgrswt.Text = vbNullString Then
            Else
                txtweight.Text = txtgrswt.Text
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub txtgrswt_TextChanged(sender As Object, e As EventArgs) Handles txtgrswt.TextChanged

    End Sub
    ''' <summary>
    ''' Toggles the issued-material list. When len is above 0 the list is showing, so this branch
    ''' clears it, restores the buttons and resets the counters. Otherwise it loads the rows. The
    ''' guard uses And, so a message appears only when both id and slip are empty; if just one is
    ''' filled, the query runs with the other empty. len is shared with show_ret, so showing one
    ''' list and then clicking the other's button takes the hide branch.
    ''' </summary>
    Public Function show_Issued() As Boolean
        If txtid2.Text = "" And txtSlipNo2.Text = "" Then
            MsgBox("Please Select Job Card No and Name", MsgBoxStyle.Information)
        Else
            If len > 0 Then
                Button24.Text = "Show / Issued Yarn"
                ListView1save.Items.Clear()
                Button18.Enabled = True
                Button20.Enabled = True
                Button22.Enabled = True
                Button22.Text = "Save Yarn"
                len = 0


                z = 0
            Else
                ListView1save.Items.Clear()
                len = 0

                z = 0
                Dim strq As String
                ' The first pass only counts matching rows, to size matArr1 before the rows are
                ' loaded.
                strq = "select * from issuedmaterial where id=@id and slipno=@slipno"
                Dim cmdq As New MySqlCommand(strq, con)
                cmdq.Parameters.AddWithValue("@id", txtid2.Text)
                cmdq.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                Dim rdrq As MySqlDataReader = cmdq.ExecuteReader
                Try
                    While rdrq.Read
                        len = len + 1

                    End While
                    rdrq.Close()
                Catch ex As Exception
                    rdrq.Close()
                End Try
                ' ReDim sizes the array by the row count. For example, 3 rows give bounds 0 to 3
                ' by 0 to 1.
                ReDim matArr1(len, 1)
                Dim strq1 As String = "select material,submaterial,quantity,remarks,dat from issuedmaterial where id=@id and slipno=@slipno"
                Dim cmdq1 As New MySqlCommand(strq1, con)
                cmdq1.Parameters.AddWithValue("@id", txtid2.Text)
                cmdq1.Parameters.AddWithValue("@slipno", txtSlipNo2.Text)
                Dim rdrq1 As MySqlDataReader = cmdq1.ExecuteReader
                ' k is the index of the item just added, so its sub-items go on the right row.
                Dim k As Integer = 0
                Try
                    While rdrq1.Read
                        ListView1save.Items.Add(rdrq1.GetString(0))
                        ListView1save.Items(k).SubItems.Add(rdrq1.GetString(1))
                        ListView1save.Items(k).SubItems.Add(rdrq1.GetString(2))

                        ListView1save.Items(k).SubItems.Add(rdrq1.GetString(3))
                        ListView1save.Items(k).SubItems.Add(rdrq1.GetString(4))
                        k = k + 1


                    End While
                    rdrq1.Close()
                Catch ex As Exception
                    rdrq1.Close()
                End Try

                ' Once rows are shown, the save buttons are disabled so nothing is saved while the
                ' list holds stored data. With no rows, len stays 0 and the next click queries
                ' again.
                If len > 0 Then
                    Button24.Text = "Hide Issued Yarn"
                    Button18.Enabled = False
                    Button20.Enabled = False
                    Button22.Enabled = False
                    Button22.Text = "Save Issu Yarn"
                Else
                    Button22.Text = "Save Issu Yarn"
                    Button22.Enabled = True

                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Same toggle as show_Issued, but it reads returned material from creditmaterial. That table's
    ''' challan column is matched to the slip number, and the form-level i is used as the row index.
    ''' Button22 keeps the label "Return Yarn" in every branch.
    ''' </summary>
    Public Function show_ret() As Boolean
        If txtid2.Text = "" And txtSlipNo2.Text = "" Then
            MsgBox("Please Select Job Card No and Name", MsgBoxStyle.Information)
        Else
            If len > 0 Then
                Button21.Text = "Show / Return Yarn"
                ListView1save.Items.Clear()
                Button18.Enabled = True
                Button20.Enabled = True
                Button22.Enabled = True
                Button22.Text = "Return Yarn"
                len = 0
                z = 0
                i = 0
            Else
                ListView1save.Items.Clear()
                len = 0
                z = 0
                i = 0
                Dim strq As String
                strq = "select * from creditmaterial where id=@id and challan =@challan"
                Dim cmdq As New MySqlCommand(strq, con)
                cmdq.Parameters.AddWithValue("@id", txtid2.Text)
                cmdq.Parameters.AddWithValue("@challan", txtSlipNo2.Text)
                Dim rdrq As MySqlDataReader = cmdq.ExecuteReader
                Try
                    While rdrq.Read
                        len = len + 1

                    End While
                    rdrq.Close()
                Catch ex As Exception
                    rdrq.Close()
                End Try
                ' The row count from the first pass sizes matArr1 before the rows are listed.
                ReDim matArr1(len, 1)
                Dim strq1 As String = "select material,submaterial,quantity,remarks,dat from creditmaterial where id=@id and challan =@challan"
                Dim cmdq1 As New MySqlCommand(strq1, con)
                cmdq1.Parameters.AddWithValue("@id", txtid2.Text)
                cmdq1.Parameters.AddWithValue("@challan", txtSlipNo2.Text)
                Dim rdrq1 As MySqlDataReader = cmdq1.ExecuteReader

                Try
                    While rdrq1.Read
                        ListView1save.Items.Add(rdrq1.GetString(0))
                        ListView1save.Items(i).SubItems.Add(rdrq1.GetString(1))
                        ListView1save.Items(i).SubItems.Add(rdrq1.GetString(2))
                        ListView1save.Items(i).SubItems.Add(rdrq1.GetString(3))
                        ListView1save.Items(i).SubItems.Add(rdrq1.GetString(4))
                        i = i + 1
                    End While
                    rdrq1.Close()
                Catch ex As Exception
                    rdrq1.Close()
                End Try

                ' Disables the save buttons while returned rows are on show. With no rows,
                ' Button22 is left enabled for a new return.
                If len > 0 Then
                    Button21.Text = "Hide Return Yarn"
                    Button18.Enabled = False
                    Button20.Enabled = False
                    Button22.Enabled = False
                    Button22.Text = "Return Yarn"
                Else
                    Button22.Text = "Return Yarn"
                    Button22.Enabled = True
                End If
            End If
        End If
    End Function

    Private Sub Button16_Click(sender As Object, e As EventArgs) Handles Button16.Click
        ' Copies the entered id and slip into the print panel's fields, then shows the panel with
        ' its controls enabled.
        Try


        cmbid.Text = txtid2.Text
        cmbchallan.Text = txtSlipNo2.Text
        Catch ex As Exception

        End Try
        panelprint.Visible = True
        CheckBox1.Enabled = True
        Button2.Enabled = True
        btnadd.Enabled = True
    End Sub

    Private Sub TextBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtmapsad.KeyDown
        ' Enter steps through map size, then pattboli, then quantity.
        If e.KeyCode = Keys.Enter Then
            txtpattboli.Focus()
        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles txtmapsad.TextChanged

    End Sub

    Private Sub txtpattboli_KeyDown(sender As Object, e As KeyEventArgs) Handles txtpattboli.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqunt.Focus()
        End If
    End Sub
    Private Sub txtpattboli_SelectedIndexChanged(sender As Object, e As EventArgs) Handles txtpattboli.SelectedIndexChanged

    End Sub

    Private Sub Button18_Click(sender As Object, e As EventArgs) Handles Button18.Click
        ' issue_save runs first, then invoiceno.
        issue_save()
        invoiceno()
    End Sub
End Class
