' Handles keyboard entry of yarn quantities and rates on the issue-order form and routes saves
' through one dispatcher. Each yarn type has a combo, a quantity box and a rate box: Enter in the
' combo moves to the quantity, Enter there moves to the rate, and Enter in the rate runs isuemat
' and then returns focus to the combo for the next line. isuemat picks one of three paths from two
' shared checkboxes: saving a material setting, returning material, or issuing it.
' show_materialstg loads saved settings for the current quality and design from MySQL into
' ListView1save, and several buttons open other forms modally.
Imports MySql.Data.MySqlClient
Partial Public Class Issueorder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' chkmatsetg is tested first, so if both checkboxes are ticked the setting path wins. The
    ''' return and issue paths call invoiceno before doing their own work, while the setting path
    ''' saves without it; declining the prompt on the setting path saves nothing.
    ''' </summary>
    Public Function isuemat()
        If chkmatsetg.Checked = True Then
            If MsgBox("Are you sure to Save Material Setting ?", MsgBoxStyle.YesNo, "Save Material Setting ") = MsgBoxResult.No Then Exit Function

            issue_save_fixwool()
        ElseIf chk_matret.Checked = True Then

            invoiceno()
            retmat()
        Else
            invoiceno()
            isumat()
        End If
    End Function
    ''' <summary>
    ''' The four quantity boxes are always cleared, but the order identity fields are cleared only
    ''' while CheckBox13 is ticked; the rate boxes are left untouched.
    ''' </summary>
    Public Function clr()
        If CheckBox13.Checked = True Then
            txtquality.Text = ""
            txtdesign.Text = ""
            txtcolor.Text = ""
            txtsize.Text = ""
            cmbmapsiz.Text = ""
            txtid2.Text = ""
        End If
        txtwool.Text = ""
        txttharra.Text = ""
        txtlachhi.Text = ""
        txttani.Text = ""

    End Function

    ''' <summary>
    ''' Issue path: after confirmation, blank rates are set to zero and the line is saved. If an
    ''' order id and slip number are both present, they are copied into cmbid and cmbchallan, and a
    ''' print runs when CheckBox13 is ticked. Otherwise the print panel and its buttons are enabled
    ''' instead.
    ''' </summary>
    Function isumat()
        If MsgBox("Are you sure to Issue Material ?", MsgBoxStyle.YesNo, "Issue Material ") = MsgBoxResult.No Then
            Exit Function
        End If
        ' Each blank rate box becomes the text "0" before saving, so an empty wool rate is stored
        ' as 0 rather than as an empty value.
        If txtwoolrat.Text = "" Then txtwoolrat.Text = 0
        If txttharrarat.Text = "" Then txttharrarat.Text = 0
        If txtlachhirat.Text = "" Then txtlachhirat.Text = 0
        If txttanirat.Text = "" Then txttanirat.Text = 0

        issue_save_fixwool()
        ' This runs after the save, so with CheckBox13 ticked invoiceno is called twice on this
        ' path: once from isuemat before the save and once here.
        If CheckBox13.Checked = True Then
            invoiceno()
        End If
        Button18.Enabled = False
        If txtid2.Text <> "" And txtSlipNo2.Text <> "" Then
            ' Any exception while copying the ids or printing is caught and ignored, so a print
            ' failure does not undo or interrupt the issue already saved.
            Try
                cmbid.Text = txtid2.Text
                cmbchallan.Text = txtSlipNo2.Text
                If CheckBox13.Checked = True Then
                    printfinIssueOrder2()
                End If
            Catch ex As Exception

            End Try
        Else
            panelprint.Visible = True
            CheckBox1.Enabled = True
            Button2.Enabled = True
            btnadd.Enabled = True
        End If
        ' Unticking here limits CheckBox13 to a single issue, so the next issue neither prints nor
        ' clears the order fields unless it is ticked again.
        CheckBox13.Checked = False
    End Function
    ''' <summary>
    ''' Return path: it uses the same zero-filling and save call as the issue path, then calls
    ''' invoiceno again after the save. There is no printing or panel handling, and Button18 is
    ''' disabled just as it is after an issue.
    ''' </summary>
    Function retmat()
        If MsgBox("Are you sure to Return Material ?", MsgBoxStyle.YesNo, "Return Material ") = MsgBoxResult.No Then
            Exit Function
        End If
        If txtwoolrat.Text = "" Then txtwoolrat.Text = 0
        If txttharrarat.Text = "" Then txttharrarat.Text = 0
        If txtlachhirat.Text = "" Then txtlachhirat.Text = 0
        If txttanirat.Text = "" Then txttanirat.Text = 0

        issue_save_fixwool()
        invoiceno()
        Button18.Enabled = False

    End Function

    ''' <summary>
    ''' Enter in the lachhi rate box runs the save dispatch, then returns focus to the lachhi combo.
    ''' Focus moves even if the user answered No to the prompt.
    ''' </summary>
    Private Sub txtlachhirat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlachhirat.KeyDown
        If e.KeyCode = Keys.Enter Then

            isuemat()
            cmblucchi.Focus()
        End If
    End Sub

    Private Sub txtlachhirat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlachhirat.KeyPress
        ' Only typed letters are rejected. Digits, the decimal point, other symbols and control
        ' keys such as Backspace still pass, and pasted text does not raise KeyPress at all.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtlachhirat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlachhirat.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in a quantity box moves focus to its matching rate box, continuing the combo,
    ''' quantity, rate cycle.
    ''' </summary>
    Private Sub txtwool_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwool.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtwoolrat.Focus()
        End If

    End Sub

    Private Sub txtwool_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtwool.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtwool_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwool.TextChanged

    End Sub

    ''' <summary>
    ''' Enter in the wool rate box saves through isuemat and then returns focus to cmbsubmaterial2,
    ''' which starts the wool cycle again.
    ''' </summary>
    Private Sub txtwoolrat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtwoolrat.KeyDown
        If e.KeyCode = Keys.Enter Then

            isuemat()
            cmbsubmaterial2.Focus()
        End If

    End Sub

    Private Sub txtwoolrat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtwoolrat.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtwoolrat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtwoolrat.TextChanged

    End Sub

    Private Sub txttharra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttharra.KeyDown
        If e.KeyCode = Keys.Enter Then
            txttharrarat.Focus()
        End If

    End Sub

    Private Sub txttharra_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttharra.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txttharra_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttharra.TextChanged

    End Sub

    ''' <summary>
    ''' Same pattern for tharra: save on Enter, then return focus to its combo cmbthrra.
    ''' </summary>
    Private Sub txttharrarat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttharrarat.KeyDown
        If e.KeyCode = Keys.Enter Then
            isuemat()
            cmbthrra.Focus()
        End If
    End Sub

    Private Sub txttharrarat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttharrarat.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txttharrarat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttharrarat.TextChanged

    End Sub

    Private Sub txtlachhi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtlachhi.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtlachhirat.Focus()
        End If

    End Sub

    Private Sub txtlachhi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtlachhi.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txtlachhi_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtlachhi.TextChanged

    End Sub

    Private Sub txttani_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttani.KeyDown
        If e.KeyCode = Keys.Enter Then
            txttanirat.Focus()
        End If
    End Sub

    Private Sub txttani_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttani.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txttani_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttani.TextChanged

    End Sub

    ''' <summary>
    ''' Same pattern for tani: save on Enter, then return focus to cmbtani.
    ''' </summary>
    Private Sub txttanirat_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txttanirat.KeyDown
        If e.KeyCode = Keys.Enter Then
            isuemat()
            cmbtani.Focus()
        End If
    End Sub

    Private Sub txttanirat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttanirat.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If

    End Sub

    Private Sub txttanirat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttanirat.TextChanged

    End Sub

    ''' <summary>
    ''' Clearing both mode checkboxes makes isuemat take the issue path. The issued lists are
    ''' refreshed before invoiceno assigns the next number.
    ''' </summary>
    Private Sub Button24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button24.Click
        chk_matret.Checked = False
        chkmatsetg.Checked = False
        shoisumat()
        show_Issued()
        invoiceno()
    End Sub

    Private Sub Panel8_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel8.Paint

    End Sub

    Private Sub List1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles List1.SelectedIndexChanged

    End Sub

    ''' <summary>
    ''' ShowDialog blocks until the dialog closes, so the Focus call that follows runs only on the
    ''' already closed form.
    ''' </summary>
    Private Sub Button26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button26.Click
        Dim frm As New recieve()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    ''' <summary>
    ''' Material-setting mode requires both quality and design. The button caption and chkmatsetg
    ''' are switched to setting mode before the lookup, so the mode stays on even when the user
    ''' later declines to save. The list is cleared first so that row indexes in ListView1save match
    ''' the counter hi.
    ''' </summary>
    Public Function show_materialstg()
        If txtquality.Text = "" Or txtdesign.Text = "" Then
            MsgBox("Please Select Quality and Design ", MsgBoxStyle.Information)
            txtquality.Focus()
            Exit Function
        End If
        Button22.Text = "Save Mat.Setng"
        chkmatsetg.Checked = True
        ListView1save.Items.Clear()
        ' msgchk records whether at least one matching setting row came back. It starts False and
        ' is set True inside the read loop.
        Dim msgchk As String = False
        Dim cmd2 As MySqlCommand
        Dim reader2 As MySqlDataReader
        Dim query2 As String

        i = 0
        ' The query is parameterised on quality and design from the text boxes. It runs on the
        ' shared connection con, which must already be open with no other reader active on it.
        query2 = "select * from materialsetting2 where quality=@quality and design=@design"
        cmd2 = New MySqlCommand(query2, con)
        cmd2.Parameters.AddWithValue("@quality", txtquality.Text)
        cmd2.Parameters.AddWithValue("@design", txtdesign.Text)
        reader2 = cmd2.ExecuteReader
        Dim hi As Integer = 0
        ' Each row becomes one list item with the value from column 2, followed by subitems from
        ' columns 3, 4, 7 and 8. A column that cannot be read as a string, such as a NULL, is
        ' replaced by an empty string, so every row keeps five aligned columns.
        While reader2.Read()
            msgchk = True
            Try
                ListView1save.Items.Add(reader2.GetValue(2))
            Catch ex As Exception
                ListView1save.Items.Add("")
            End Try
            Try
                ListView1save.Items(hi).SubItems.Add(reader2.GetString(3))
            Catch ex As Exception
                ListView1save.Items(hi).SubItems.Add("")
            End Try
            Try
                ListView1save.Items(hi).SubItems.Add(reader2.GetString(4))
            Catch ex As Exception
                ListView1save.Items(hi).SubItems.Add("")
            End Try
            Try
                ListView1save.Items(hi).SubItems.Add(reader2.GetString(7))
            Catch ex As Exception
                ListView1save.Items(hi).SubItems.Add("")
            End Try
            Try
                ListView1save.Items(hi).SubItems.Add(reader2.GetString(8))
            Catch ex As Exception
                ListView1save.Items(hi).SubItems.Add("")
            End Try
            ' hi tracks the index of the item just added, so SubItems calls always target the
            ' current row: the first row uses index 0, the second uses 1, and so on.
            hi = hi + 1
        End While
        ' The reader is closed before any prompt, which frees the connection for the save that may
        ' follow.
        reader2.Close()
        ' With no saved setting for this quality and design, the user is asked whether to create
        ' one; answering Yes enables Button22 for saving.
        If msgchk = False Then
            If MsgBox("Are you want to save Material Setting ?", MsgBoxStyle.YesNo, "Material Setting ") = MsgBoxResult.No Then
                Exit Function
            End If
            chkmatsetg.Checked = True
            Button22.Text = "Save Mat.Setng"
            Button22.Enabled = True
        End If

    End Function

    ''' <summary>
    ''' Unticking return mode leaves chkmatsetg, set inside show_materialstg, as the only active
    ''' mode, so the next Enter in a rate box saves a setting.
    ''' </summary>
    Private Sub Button25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button25.Click
        chk_matret.Checked = False
        show_materialstg()
    End Sub

    ''' <summary>
    ''' Selects return mode, so isuemat routes to retmat; the issued data and return lists are
    ''' refreshed before invoiceno runs.
    ''' </summary>
    Private Sub Button21_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        chkmatsetg.Checked = False
        chk_matret.Checked = True
        shoisumat()
        show_ret()

        invoiceno()
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        Dim frm As New Form101()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        Dim frm As New Bazar_Regester()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        Dim frm As New Order_Tally()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        Dim frm As New issueorderReport()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        Dim frm As New Payment_summery2()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        Dim frm As New Editissuematerials()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    ''' <summary>
    ''' Enter in the wool combo moves to the wool quantity box, the first step of the wool entry
    ''' cycle.
    ''' </summary>
    Private Sub cmbsubmaterial2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbsubmaterial2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtwool.Focus()
        End If
    End Sub

    Private Sub cmbsubmaterial2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsubmaterial2.SelectedIndexChanged

    End Sub

    Private Sub cmbthrra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbthrra.KeyDown
        If e.KeyCode = Keys.Enter Then
            txttharra.Focus()
        End If
    End Sub

    Private Sub cmbthrra_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbthrra.SelectedIndexChanged

    End Sub

    Private Sub Button33_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button33.Click
        Dim frm As New Issueorder2()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    ''' <summary>
    ''' Opens a second, independent instance of this same form modally, with its own copies of all
    ''' fields and checkbox states.
    ''' </summary>
    Private Sub Button34_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button34.Click
        Dim frm As New Issueorder()
        frm.ShowDialog()
        frm.Focus()
    End Sub

    Private Sub cmblucchi_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmblucchi.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtlachhi.Focus()
        End If
    End Sub

    Private Sub cmblucchi_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmblucchi.SelectedIndexChanged

    End Sub

    Private Sub cmbtani_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbtani.KeyDown
        If e.KeyCode = Keys.Enter Then
            txttani.Focus()
        End If
    End Sub

    Private Sub cmbtani_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbtani.SelectedIndexChanged

    End Sub

    Private Sub Panel3_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel3.Paint

    End Sub

    Private Sub txtqunt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqunt.TextChanged

    End Sub

    ''' <summary>
    ''' The endbal and txttno boxes use the same letter-only filter as the quantity and rate boxes.
    ''' </summary>
    Private Sub endbal_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles endbal.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub endbal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles endbal.TextChanged

    End Sub

    Private Sub txttno_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttno.KeyPress
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txttno_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttno.TextChanged

    End Sub

End Class
