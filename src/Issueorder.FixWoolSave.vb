' Saves quantities for up to four materials (yarn, cloth, lachhi and taani) from this form, and
' handles the keyboard and buttons around that entry. issue_save_fixwool first calls check on the
' header fields and validates the four quantities. Then, for each material with a non-empty,
' non-zero quantity, it writes one row to the table chosen by the return and setting checkboxes.
' In the plain issue mode it also deducts that amount from stock, and it appends the row to
' ListView1save using the shared row counter i. add_material_params binds the values for all three
' insert statements, found_duplicate scans the same list, and clr runs after a save that reaches
' the end.
Imports dbBR.ClsDb
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns early without writing anything when check reports a missing field or a quantity is
    ''' not numeric. Each material is saved on its own: a database error on one shows a message and
    ''' leaves the method, so materials handled earlier stay written and listed, while later ones,
    ''' the closing message and clr are skipped.
    ''' </summary>
    Public Function issue_save_fixwool() As Boolean
        Dim c As Boolean = check()
        ' check returns True when a required field is empty; it has already shown the message and
        ' moved focus, so nothing more is needed here.
        If c = True Then
            Exit Function
        End If
        ' A quantity that is not a number stops the save before any material is written.
        For Each t As TextBox In {txtwool, txttharra, txtlachhi, txttani}
            ' An empty box passes this test and is skipped later, and "0" also passes and is
            ' skipped by the per-material tests.
            If t.Text <> "" And Not IsNumeric(t.Text) Then
                MsgBox("Please Enter a valid Quantity", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                t.Focus()
                Exit Function
            End If
        Next
        'insert into IssuedMaterial
        Dim str As String
        Dim q As String
        Dim quant As Decimal
        ' quantlu holds the stock amount read back from materials; remain is that amount after the
        ' issued quantity is taken off.
        Dim quantlu As Decimal
        Dim remain As Decimal


        ' Every row saved here gets "-" as its reason, written to @reason and shown in the list's
        ' fourth column.
        Dim reason As String = "-"
        Dim quantity As String
        quant = 0
        ' quantity carries the rate text, not the amount: it is bound to @rate and shown as the
        ' last list column. Assigning 0 to it stores the string "0".
        quantity = 0
        Dim clme As String
        Dim qual As String
        Dim des As String
        Dim cl As String
        ' Quality, design and color are read once; only the material setting statement uses them.
        qual = txtquality.Text
        des = txtdesign.Text
        cl = txtcolor.Text

        ' clme takes one letter from the first checked of RadioButton1, 2, 5 and 4, tested in that
        ' order, and falls back to P when none is checked. Only the material setting statement
        ' uses @clme.
        If RadioButton1.Checked = True Then
            clme = "M"
        ElseIf RadioButton2.Checked = True Then
            clme = "F"
        ElseIf RadioButton5.Checked = True Then
            clme = "Y"
        ElseIf RadioButton4.Checked = True Then
            clme = "I"
        Else
            clme = "P"
        End If

        Dim mater As String

        ' Only an empty box or exactly "0" skips this material; a value such as "0.0" or "00"
        ' passes and is saved as zero.
        If txtwool.Text = "" Or txtwool.Text = "0" Then
        Else


            ' Without a chosen sub-material, the row is stored and the stock is looked up under
            ' "N/A".
            If cmbsubmaterial2.Text = "" Then
                mater = "N/A"
            Else

                mater = cmbsubmaterial2.Text
            End If
            Dim mat2 As String
            mat2 = "Yarn"
            quantity = txtwoolrat.Text
            ' CDec sits outside the Try; the quantity was checked as a number above.
            quant = CDec(txtwool.Text)

            Try
                ' The two checkboxes pick the target table, and chk_matret wins when both are
                ' checked; the same test is repeated below to decide whether stock is touched.
                If chk_matret.Checked = True Then
                    str = "insert into creditmaterial values(@id,@slip,@date,@mat,@sub,@qty,@reason,@order,@inv,0,@rate)"
                ElseIf chkmatsetg.Checked = True Then
                    str = "insert into materialsetting2 values(@qual,@des,@mat,@sub,@qty,@clme,@cl,0,0)"
                Else
                    str = "insert into issuedmaterial values(@id,@order,@slip,@inv,@date,@mat,@sub,@qty,@reason,@rate,0)"
                End If
                ' The command runs on the shared connection con, which must already be open;
                ' otherwise ExecuteNonQuery throws and the Catch below reports it.
                Dim cmd2 As New MySqlCommand(str, con)
                add_material_params(cmd2, mat2, mater, quant, reason, quantity, qual, des, clme, cl)
                cmd2.ExecuteNonQuery()
                'update qty from IMS
                If chk_matret.Checked = True Then
                ElseIf chkmatsetg.Checked = True Then
                Else
                    q = "select quantity from materials where material=@mat and submaterial=@sub"
                    Dim cmd3 As New MySqlCommand(q, con)
                    cmd3.Parameters.AddWithValue("@mat", mat2)
                    cmd3.Parameters.AddWithValue("@sub", mater)
                    ' If several rows match, the loop leaves quantlu at the last value read. The
                    ' text from GetString is converted to Decimal on assignment.
                    Using rdr3 As MySqlDataReader = cmd3.ExecuteReader
                        Do While rdr3.Read()
                            quantlu = rdr3.GetString(0)
                        Loop

                    End Using
                    ' Example: a stock of 50 and an issue of 12.5 give a remain of 37.5, which is
                    ' written back to the same material and sub-material pair used in the lookup.
                    remain = CDec(quantlu * 1) - CDec(quant * 1)
                    q = "update materials set quantity=@qty where material=@mat and submaterial=@sub"
                    Dim sq4 As New MySqlCommand(q, con)
                    sq4.Parameters.AddWithValue("@qty", remain)
                    sq4.Parameters.AddWithValue("@mat", mat2)
                    sq4.Parameters.AddWithValue("@sub", mater)
                    sq4.ExecuteNonQuery()

                End If

            Catch ex As Exception
                MsgBox("Error while inserting data ", MsgBoxStyle.Information, "Error")
                Exit Function
            End Try

            ' This Try is separate from the insert; a failed write leaves the method before the
            ' row is listed. The column order is material, sub-material, quantity, reason, rate.
            ' found_duplicate reads the first two columns.
            Try
                ' i is the class-level row counter and must equal the index of the row just added.
                ' It advances only after all sub-items are in place. An error here is swallowed by
                ' the empty Catch, and the method carries on with the next material.
                ListView1save.Items.Add(mat2)
                ListView1save.Items(i).SubItems.Add(mater)
                ListView1save.Items(i).SubItems.Add(quant)
                ListView1save.Items(i).SubItems.Add(reason)
                ListView1save.Items(i).SubItems.Add(quantity)

                i += 1
            Catch ex As Exception
            End Try


        End If
        ' Cloth follows the same steps as yarn, taking its sub-material from cmbthrra and its rate
        ' from txttharrarat.
        If txttharra.Text = "" Or txttharra.Text = "0" Then
        Else

            If cmbthrra.Text = "" Then
                mater = "N/A"
            Else

                mater = cmbthrra.Text
            End If
            Dim mat2 As String
            mat2 = "Cloth"
            quantity = txttharrarat.Text
            quant = CDec(txttharra.Text)

            Try
                If chk_matret.Checked = True Then
                    str = "insert into creditmaterial values(@id,@slip,@date,@mat,@sub,@qty,@reason,@order,@inv,0,@rate)"
                ElseIf chkmatsetg.Checked = True Then
                    str = "insert into materialsetting2 values(@qual,@des,@mat,@sub,@qty,@clme,@cl,0,0)"
                Else
                    str = "insert into issuedmaterial values(@id,@order,@slip,@inv,@date,@mat,@sub,@qty,@reason,@rate,0)"
                End If
                Dim cmd2 As New MySqlCommand(str, con)
                add_material_params(cmd2, mat2, mater, quant, reason, quantity, qual, des, clme, cl)
                cmd2.ExecuteNonQuery()
                'update qty from IMS
                If chk_matret.Checked = True Then
                ElseIf chkmatsetg.Checked = True Then
                Else
                    q = "select quantity from materials where material=@mat and submaterial=@sub"
                    Dim cmd3 As New MySqlCommand(q, con)
                    cmd3.Parameters.AddWithValue("@mat", mat2)
                    cmd3.Parameters.AddWithValue("@sub", mater)
                    Using rdr3 As MySqlDataReader = cmd3.ExecuteReader
                        Do While rdr3.Read()
                            quantlu = rdr3.GetString(0)
                        Loop

                    End Using
                    remain = CDec(quantlu * 1) - CDec(quant * 1)
                    q = "update materials set quantity=@qty where material=@mat and submaterial=@sub"
                    Dim sq4 As New MySqlCommand(q, con)
                    sq4.Parameters.AddWithValue("@qty", remain)
                    sq4.Parameters.AddWithValue("@mat", mat2)
                    sq4.Parameters.AddWithValue("@sub", mater)
                    sq4.ExecuteNonQuery()

                End If

            Catch ex As Exception
                MsgBox("Error while inserting data ", MsgBoxStyle.Information, "Error")
                Exit Function
            End Try

            Try
                ListView1save.Items.Add(mat2)
                ListView1save.Items(i).SubItems.Add(mater)
                ListView1save.Items(i).SubItems.Add(quant)
                ListView1save.Items(i).SubItems.Add(reason)
                ListView1save.Items(i).SubItems.Add(quantity)

                i += 1
            Catch ex As Exception
            End Try


        End If
        ' For lachhi, the sub-material is chosen before the quantity test, so mater is reassigned
        ' even when this material is skipped.
        If cmblucchi.Text = "" Then
            mater = "N/A"
        Else

            mater = cmblucchi.Text
        End If
        If txtlachhi.Text = "" Or txtlachhi.Text = "0" Then
        Else
            Dim mat2 As String
            ' Lachhi rows take their rate from txtlachhirat; the insert, stock deduction and list
            ' steps are the same as for yarn.
            mat2 = "Lachhi"
            quantity = txtlachhirat.Text
            quant = CDec(txtlachhi.Text)

            Try
                If chk_matret.Checked = True Then
                    str = "insert into creditmaterial values(@id,@slip,@date,@mat,@sub,@qty,@reason,@order,@inv,0,@rate)"
                ElseIf chkmatsetg.Checked = True Then
                    str = "insert into materialsetting2 values(@qual,@des,@mat,@sub,@qty,@clme,@cl,0,0)"
                Else
                    str = "insert into issuedmaterial values(@id,@order,@slip,@inv,@date,@mat,@sub,@qty,@reason,@rate,0)"
                End If
                Dim cmd2 As New MySqlCommand(str, con)
                add_material_params(cmd2, mat2, mater, quant, reason, quantity, qual, des, clme, cl)
                cmd2.ExecuteNonQuery()
                'update qty from IMS
                If chk_matret.Checked = True Then
                ElseIf chkmatsetg.Checked = True Then
                Else
                    q = "select quantity from materials where material=@mat and submaterial=@sub"
                    Dim cmd3 As New MySqlCommand(q, con)
                    cmd3.Parameters.AddWithValue("@mat", mat2)
                    cmd3.Parameters.AddWithValue("@sub", mater)
                    Using rdr3 As MySqlDataReader = cmd3.ExecuteReader
                        Do While rdr3.Read()
                            quantlu = rdr3.GetString(0)
                        Loop

                    End Using
                    remain = CDec(quantlu * 1) - CDec(quant * 1)
                    q = "update materials set quantity=@qty where material=@mat and submaterial=@sub"
                    Dim sq4 As New MySqlCommand(q, con)
                    sq4.Parameters.AddWithValue("@qty", remain)
                    sq4.Parameters.AddWithValue("@mat", mat2)
                    sq4.Parameters.AddWithValue("@sub", mater)
                    sq4.ExecuteNonQuery()

                End If

            Catch ex As Exception
                MsgBox("Error while inserting data ", MsgBoxStyle.Information, "Error")
                Exit Function
            End Try

            Try
                ListView1save.Items.Add(mat2)
                ListView1save.Items(i).SubItems.Add(mater)
                ListView1save.Items(i).SubItems.Add(quant)
                ListView1save.Items(i).SubItems.Add(reason)
                ListView1save.Items(i).SubItems.Add(quantity)

                i += 1
            Catch ex As Exception
            End Try
        End If
        ' Taani takes its sub-material from cmbtani and its rate from txttanirat, again before its
        ' quantity test.
        If cmbtani.Text = "" Then
            mater = "N/A"
        Else

            mater = cmbtani.Text
        End If
        If txttani.Text = "" Or txttani.Text = "0" Then
        Else
            Dim mat2 As String
            mat2 = "Taani"
            quantity = txttanirat.Text
            quant = CDec(txttani.Text)

            Try
                If chk_matret.Checked = True Then
                    str = "insert into creditmaterial values(@id,@slip,@date,@mat,@sub,@qty,@reason,@order,@inv,0,@rate)"
                ElseIf chkmatsetg.Checked = True Then
                    str = "insert into materialsetting2 values(@qual,@des,@mat,@sub,@qty,@clme,@cl,0,0)"
                Else
                    str = "insert into issuedmaterial values(@id,@order,@slip,@inv,@date,@mat,@sub,@qty,@reason,@rate,0)"
                End If
                Dim cmd2 As New MySqlCommand(str, con)
                add_material_params(cmd2, mat2, mater, quant, reason, quantity, qual, des, clme, cl)
                cmd2.ExecuteNonQuery()
                'update qty from IMS
                If chk_matret.Checked = True Then
                ElseIf chkmatsetg.Checked = True Then
                Else
                    q = "select quantity from materials where material=@mat and submaterial=@sub"
                    Dim cmd3 As New MySqlCommand(q, con)
                    cmd3.Parameters.AddWithValue("@mat", mat2)
                    cmd3.Parameters.AddWithValue("@sub", mater)
                    Using rdr3 As MySqlDataReader = cmd3.ExecuteReader
                        Do While rdr3.Read()
                            quantlu = rdr3.GetString(0)
                        Loop

                    End Using
                    remain = CDec(quantlu * 1) - CDec(quant * 1)
                    q = "update materials set quantity=@qty where material=@mat and submaterial=@sub"
                    Dim sq4 As New MySqlCommand(q, con)
                    sq4.Parameters.AddWithValue("@qty", remain)
                    sq4.Parameters.AddWithValue("@mat", mat2)
                    sq4.Parameters.AddWithValue("@sub", mater)
                    sq4.ExecuteNonQuery()

                End If

            Catch ex As Exception
                MsgBox("Error while inserting data ", MsgBoxStyle.Information, "Error")
                Exit Function
            End Try

            Try
                ListView1save.Items.Add(mat2)
                ListView1save.Items(i).SubItems.Add(mater)
                ListView1save.Items(i).SubItems.Add(quant)
                ListView1save.Items(i).SubItems.Add(reason)
                ListView1save.Items(i).SubItems.Add(quantity)

                i += 1
            Catch ex As Exception
            End Try


        End If
        ' This message appears even when every material was skipped. A failed material leaves the
        ' method above, so it is not reached then.
        If chk_matret.Checked = True Then
            MsgBox("Record saved to Return material", MsgBoxStyle.Information, "Saved")
        ElseIf chkmatsetg.Checked = True Then
            MsgBox("Record saved to material Setting", MsgBoxStyle.Information, "Saved")
        Else
            MsgBox("Record saved to issued material", MsgBoxStyle.Information, "Saved")
        End If


        ' clr runs only after every entered material has been written without an exception.
        clr()
    End Function

    ''' <summary>
    ''' Binds all fourteen named values to every command, whichever of the three statements it
    ''' holds; each statement refers only to the names it contains. Header values come straight from
    ''' the form's text boxes, so the date is passed as the text typed in txtdate. The rate arrives
    ''' through the parameter named quantity.
    ''' </summary>
    Private Sub add_material_params(ByVal cmd As MySqlCommand, ByVal mat2 As String, ByVal mater As String, ByVal quant As Decimal, ByVal reason As String, ByVal quantity As String, ByVal qual As String, ByVal des As String, ByVal clme As String, ByVal cl As String)
        cmd.Parameters.AddWithValue("@id", txtid2.Text)
        cmd.Parameters.AddWithValue("@slip", txtSlipNo2.Text)
        cmd.Parameters.AddWithValue("@date", txtdate.Text)
        cmd.Parameters.AddWithValue("@order", txtordersheet2.Text)
        cmd.Parameters.AddWithValue("@inv", txtinvoice.Text)
        cmd.Parameters.AddWithValue("@mat", mat2)
        cmd.Parameters.AddWithValue("@sub", mater)
        cmd.Parameters.AddWithValue("@qty", quant)
        cmd.Parameters.AddWithValue("@reason", reason)
        cmd.Parameters.AddWithValue("@rate", quantity)
        cmd.Parameters.AddWithValue("@qual", qual)
        cmd.Parameters.AddWithValue("@des", des)
        cmd.Parameters.AddWithValue("@clme", clme)
        cmd.Parameters.AddWithValue("@cl", cl)
    End Sub

    ''' <summary>
    ''' Returns True only when the chosen material and sub-material already appear in ListView1save
    ''' and the user declines to continue; the caller treats True as a reason to stop.
    ''' </summary>
    Public Function found_duplicate() As Boolean
        Dim index As Integer = 0


        For index = index To ListView1save.Items.Count - 1
            ' Compares the material combo with the row text (first column) and the sub-material
            ' combo with SubItems(1), which matches the order in which issue_save_fixwool writes
            ' its columns.
            If cmbmaterial.Text = ListView1save.Items(index).Text And cmbsubmaterial.Text = ListView1save.Items(index).SubItems(1).Text Then
                ' Answering Yes keeps the scan going, so a list with several matching rows asks
                ' once per match; only No ends the scan with True.
                If MsgBox("This Material and SubMaterial already Exists.Do you want to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    Return True
                End If

            End If

        Next
        ' An empty list, or Yes to every prompt, returns False and lets the caller proceed.
        Return False
    End Function
    ''' <summary>
    ''' Returns True when a required field is empty, after showing a message and focusing that
    ''' field; when every required field is filled, it returns the default False.
    ''' </summary>
    Public Function check() As Boolean

        ' With material setting off, the issue fields are tested in the order txtid2, txtinvoice,
        ' txtSlipNo2, and only the first empty one is reported.
        If chkmatsetg.Checked = False Then
            If txtid2.Text = "" Then
                MsgBox("Please Enter Name in Issue To field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                txtid2.Focus()
                Return True
            ElseIf txtinvoice.Text = "" Then
                MsgBox("Please Enter data in Slip No. field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                txtinvoice.Focus()
                Return True
            ElseIf txtSlipNo2.Text = "" Then
                MsgBox("Please Enter data in Invoice No. field", MsgBoxStyle.Exclamation, "Fill Record(s) Correctly")
                txtSlipNo2.Focus()
                Return True
            Else


            End If

        Else
            ' In material setting mode, quality and design are required instead, because the
            ' material setting insert writes them.
            If txtquality.Text = "" Then
                MsgBox("Please Enter data in Quality  field", MsgBoxStyle.Exclamation, "Fill Record(s) Quality ")
                txtquality.Focus()
                Return True
            ElseIf txtdesign.Text = "" Then
                MsgBox("Please Enter data in Design field", MsgBoxStyle.Exclamation, "Fill Record(s) Design ")
                txtdesign.Focus()
                Return True
            Else


            End If
        End If
    End Function

    ''' <summary>
    ''' Enter moves focus from cmbmaterial to cmbsubmaterial and then to txtqunt; a separate chain
    ''' runs from txtqnty to txtmatrat, then Button20, and back to cmbmaterial.
    ''' </summary>
    Private Sub cmbmaterial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbmaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            cmbsubmaterial.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Reloads the sub-material choices each time the material changes, using distinct names sorted
    ''' alphabetically.
    ''' </summary>
    Private Sub cmbmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbmaterial.SelectedIndexChanged
        Try

            Dim str As String = "select distinct submaterial from materials where material=@mat order by submaterial"

            Dim cmd As New MySqlCommand(str, con)
            cmd.Parameters.AddWithValue("@mat", cmbmaterial.Text)
            ' Both lists are cleared only once the reader opens, so a failed query leaves the
            ' previous sub-materials in place behind the error message.
            Using rdr As MySqlDataReader = cmd.ExecuteReader()
                cmbsubmaterial.Items.Clear()
                cmbsubmaterial.AutoCompleteCustomSource.Clear()
                Do While rdr.Read()
                    cmbsubmaterial.Items.Add(rdr.GetString(0))
                    ' The autocomplete source is refilled together with the list for the chosen
                    ' material.
                    cmbsubmaterial.AutoCompleteCustomSource.Add(rdr.GetString(0))
                Loop
            End Using

        Catch ex As Exception
            MsgBox("Error while reading data ", MsgBoxStyle.Information, "Error")
        End Try
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        show_Issued()
    End Sub

    Private Sub cmbsubmaterial_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmaterial.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtqunt.Focus()
        End If
    End Sub

    Private Sub cmbsubmaterial_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmaterial.SelectedIndexChanged

    End Sub

    Private Sub txtqnty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtqnty.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtmatrat.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Only letters are blocked; digits, punctuation, spaces and symbols still get through, and
    ''' pasted text does not pass through KeyPress.
    ''' </summary>
    Private Sub txtqnty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtqnty.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If
    End Sub

    Private Sub txtqnty_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnty.TextChanged

    End Sub

    Private Sub txtmatrat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtmatrat.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button20.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same letter-only filter as txtqnty.
    ''' </summary>
    Private Sub txtmatrat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmatrat.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True

        End If
    End Sub

    Private Sub txtmatrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmatrat.TextChanged

    End Sub

    ''' <summary>
    ''' Enter on Button20 returns focus to cmbmaterial, closing the loop for the next entry.
    ''' </summary>
    Private Sub Button20_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Button20.KeyDown
        If e.KeyCode = Keys.Enter Then

            cmbmaterial.Focus()
        End If

    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checking shows GroupBox5, enables Button21, Button24 and Button25, and disables Button5.
    ''' Unchecking hides the group and re-enables Button5, but leaves the three other buttons
    ''' enabled.
    ''' </summary>
    Private Sub CheckBox11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox11.CheckedChanged
        If CheckBox11.Checked = True Then
            GroupBox5.Visible = True
            Button21.Enabled = True
            Button24.Enabled = True
            Button25.Enabled = True
            Button5.Enabled = False


        Else
            GroupBox5.Visible = False
            Button5.Enabled = True


        End If

    End Sub

    ''' <summary>
    ''' CheckBox13 is set before isuemat is called, so isuemat sees it checked.
    ''' </summary>
    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        CheckBox13.Checked = True
        isuemat()
    End Sub
End Class
