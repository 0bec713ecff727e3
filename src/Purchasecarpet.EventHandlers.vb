Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class Purchasecarpet
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the name/ID list with the contractors' ids.
    ''' </summary>
    Public Function aoto_nam() As Boolean
        ' The list is cleared first because Button2_Click calls this again after the contractor
        ' dialog closes, so the ids already listed would otherwise appear twice.
        txtnameid.Items.Clear()
        ' The reader is opened outside the Try, so a failing query goes to the caller. Inside the
        ' Try, a read error ends the loop quietly, and the list keeps the ids read so far.
        Dim dr As MySqlDataReader = New MySqlCommand("select distinct(cid) from contractor order by cid", con).ExecuteReader
        Try
            While dr.Read
                txtnameid.Items.Add(dr.GetString(0))
                ' Each id goes both to the drop-down items and to the autocomplete source, so
                ' typing completes against the same ids that the list shows.
                txtnameid.AutoCompleteCustomSource.Add(dr.GetString(0))
            End While
        Catch ex As Exception
        Finally
            dr.Close()
        End Try
    End Function

    ''' <summary>
    ''' Proposes the next carpet number: the largest number in the carpetno table or in the list, plus one.
    ''' </summary>
    Public Function auto_crptno() As Boolean
        ' mx starts at 0, so with no stored numbers and an empty list the proposed carpet number
        ' is 1.
        Dim nos As New List(Of String), mx As Long = 0
        ' The reader is closed before the list is scanned, which leaves the shared connection free
        ' for the next query.
        Dim dr As MySqlDataReader = New MySqlCommand("select carpetno from carpetno", con).ExecuteReader
        While dr.Read
            nos.Add(dr.GetValue(0).ToString)
        End While
        dr.Close()
        ' Lines added but not yet saved count too, so two lines in one session never get the same
        ' proposal.
        For Each it As ListViewItem In ListView1.Items
            nos.Add(it.Text)
        Next
        ' All numbers are joined and every run of digits is taken, whatever letters or dashes
        ' surround it. For example, "C12", a range "15-17" and "20" give the runs 12, 15, 17 and
        ' 20, so mx becomes 20 and 21 is proposed.
        For Each m As System.Text.RegularExpressions.Match In System.Text.RegularExpressions.Regex.Matches(String.Join(" ", nos), "\d+")
            If Val(m.Value) > mx Then mx = Val(m.Value)
        Next
        ' The Long is turned into text when assigned to the box.
        txtcarpetno.Text = mx + 1
    End Function

    Function unitName() As String
        ' The first checked button wins, in this order. When none of these four is checked, the
        ' result is "Yard", so Rdyard is never tested.
        If radmeter.Checked Then Return "Meter"
        If radfeet.Checked Then Return "Feet"
        If RadioButton1.Checked Then Return "Inch"
        If rdpcs.Checked Then Return "Piece"
        Return "Yard"
    End Function

    ''' <summary>
    ''' Area from the size in the chosen unit, total = area x rate, balance = total - penalty.
    ''' </summary>
    Private Sub showArea(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbsiz.SelectedIndexChanged, cmbsiz.TextChanged, _
            radmeter.CheckedChanged, radfeet.CheckedChanged, Rdyard.CheckedChanged, rdpcs.CheckedChanged, RadioButton1.CheckedChanged, txtrate.TextChanged
        ' An empty size leaves the area and total as they were.
        If cmbsiz.Text = "" Then Exit Sub
        Try
            ' The area is read from cAREA right after calculateArea is given the size text and
            ' unit name. Any error is swallowed, so a half-typed size keeps the old area and
            ' total.
            calculateArea(cmbsiz.Text, unitName())
            txtarea.Text = cAREA
            ' For example, an area of 24 and a rate of 12.5 give "300.00". Setting the total
            ' raises txttotal.TextChanged, which runs showBalance.
            txttotal.Text = Format(cAREA * Val(txtrate.Text), "0.00")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub showBalance(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txttotal.TextChanged, txttotal.LostFocus, _
            txtpanelty.TextChanged, txtpanelty.LostFocus, txtremarks.TextChanged, txtremarks.LostFocus, txtrtlp.TextChanged
        ' Val reads the leading number of each box and gives 0 for empty or non-numeric text. For
        ' example, a total of 300.00 and a penalty of 20 give "280.00". Edits to remarks and rtlp
        ' also rerun this, but they do not enter the sum.
        txtbalance.Text = Format(Val(txttotal.Text) - Val(txtpanelty.Text), "0.00")
    End Sub

    Private Sub txtrate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtrate.LostFocus
        ' Rewriting the text raises txtrate.TextChanged, so showArea runs again and the total is
        ' recomputed from the formatted rate.
        txtrate.Text = Format(Val(txtrate.Text), "0.00")
    End Sub

    Private Sub txttotal_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttotal.LostFocus
        ' A total typed by hand gives the rate back
        If Val(txtarea.Text) <> 0 Then txtrate.Text = Format(Val(txttotal.Text) / Val(txtarea.Text), "0.00")
    End Sub

    ''' <summary>
    ''' Units reload the size list as DirectStockEntry does, then the area is recalculated.
    ''' </summary>
    Private Sub unit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radmeter.Click, radfeet.Click, Rdyard.Click
        ' The typed size is kept here and put back after the list has been rebuilt.
        Dim sz As String = cmbsiz.Text
        cmbsiz.Items.Clear()
        Dim dr As MySqlDataReader = New MySqlCommand("select distinct(siz) from siz order by siz", con).ExecuteReader
        While dr.Read
            ' Only the first dimension counts. For example, "5.2x8" and "5.2X8" both give "5.2".
            Dim first As String = dr.GetString(0).Split("x"c, "X"c)(0)
            ' The comparison is evaluated before Xor. With meter checked, only sizes whose first
            ' dimension is above 28 are kept; with any other unit, only those at 28 or below. For
            ' example, "5.2x8" is listed for feet but not for meter.
            If Val(first) <= 28 Xor radmeter.Checked Then cmbsiz.Items.Add(dr.GetString(0))
        End While
        dr.Close()
        cmbsiz.Text = sz
        ' The restored size is recalculated in the newly clicked unit.
        showArea(sender, e)
    End Sub

    ''' <summary>
    ''' Enter moves to the next field: challan, order, date, name, carpet no (or collection), quality,
    ''' design, colour, size, std size, shape, rate, remark, quantity, Rate_CUT, Rate_LOOP, Add.
    ''' </summary>
    Private Sub field_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtchallan.KeyDown, txtorderno.KeyDown, _
            cmbdat.KeyDown, txtnameid.KeyDown, txtcarpetno.KeyDown, cmbCollectionNo.KeyDown, cmbquality.KeyDown, cmbdesign.KeyDown, cmbcolor.KeyDown, _
            cmbsiz.KeyDown, cmbstdsiz.KeyDown, cmbShape.KeyDown, txtrate.KeyDown, txtremark.KeyDown, txtqnt.KeyDown, txtremarks.KeyDown, _
            txtpanelty.KeyDown, txtrtlp.KeyDown, txttotal.KeyDown, txtweight.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        ' Enter in a filled collection box opens that collection's rows and does not move on. If
        ' the collection exists, focus goes to ListView2.
        If sender Is cmbCollectionNo AndAlso cmbCollectionNo.Text <> "" Then
            loadCollectionList()
            Exit Sub
        End If
        ' When opening stock is on, the collection box is enabled and comes between the carpet
        ' number and quality.
        If sender Is txtcarpetno AndAlso cmbCollectionNo.Enabled Then
            cmbCollectionNo.Focus()
            Exit Sub
        End If
        Dim nxt() As Control = {txtchallan, txtorderno, cmbdat, txtnameid, txtcarpetno, cmbquality, cmbdesign, cmbcolor, cmbsiz, cmbstdsiz, _
            cmbShape, txtrate, txtremark, txtqnt, txtremarks, txtrtlp, btnaddlist}
        ' IndexOf returns -1 for senders that are not in nxt.
        Dim k As Integer = Array.IndexOf(nxt, sender)
        ' The collection box is not in nxt. Here it is empty, so it acts like the carpet number at
        ' index 4, and focus goes to quality.
        If sender Is cmbCollectionNo Then k = 4
        ' Penalty, total and weight are not in nxt either, so they move straight to the Add
        ' button.
        If k < 0 Then k = nxt.Length - 2
        nxt(k + 1).Focus()
    End Sub

    Private Sub number_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtchallan.KeyPress, txtorderno.KeyPress, _
            txtrate.KeyPress, txttotal.KeyPress, txtpanelty.KeyPress, txtremarks.KeyPress, txtrtlp.KeyPress
        ' Only letters are dropped. Other characters still reach the box, and the Val calls
        ' elsewhere read just their leading number.
        If Char.IsLetter(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub size_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbsiz.KeyPress, cmbstdsiz.KeyPress
        ' Digits, '.', 'x', 'X' and backspace, enough for sizes such as 5.2x8
        If e.KeyChar = "X" Or e.KeyChar = "x" Or e.KeyChar = "." Or IsNumeric(e.KeyChar) Or e.KeyChar = vbBack Then
            e.Handled = False
        Else
            e.Handled = True
        End If
    End Sub

    Private Sub size_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbsiz.LostFocus, cmbPsize.LostFocus
        ' sender is late-bound, so any control with a Text property works here. The message is
        ' only a warning, and focus still moves away.
        If sender.Text = "" Then
            MsgBox("Please Enter Valid Size!", MsgBoxStyle.Critical, "Size Error")
        End If
    End Sub

    ''' <summary>
    ''' Several carpets in one line are numbered as a range from the carpet number on.
    ''' </summary>
    Private Sub txtqnt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtqnt.TextChanged
        ' For example, carpet number 100 with quantity 3 gives "100-102". A quantity of 0 or 1
        ' leaves CarpetNo as it was, and adddata_list then uses the typed number for a quantity of
        ' 1.
        If Val(txtqnt.Text) > 1 Then CarpetNo = txtcarpetno.Text & "-" & (Val(txtcarpetno.Text) + Val(txtqnt.Text) - 1)
    End Sub

    Private Sub txtcarpetno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcarpetno.Leave
        ' The number is trimmed and upper-cased before checkCarpetNo sees it. The result of the
        ' check is not used here.
        txtcarpetno.Text = Trim(txtcarpetno.Text).ToUpper
        checkCarpetNo(txtcarpetno.Text)
        ' The range is rebuilt because the carpet number may have changed.
        txtqnt_TextChanged(sender, e)
    End Sub

    Private Sub txtnameid_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnameid.SelectedIndexChanged
        Dim cmd As New MySqlCommand("select nam from contractor where cid=@cid", con)
        ' The id is passed as a parameter rather than joined into the SQL.
        cmd.Parameters.AddWithValue("@cid", txtnameid.Text)
        id_nam.Text = CStr(cmd.ExecuteScalar())
    End Sub

    ''' <summary>
    ''' Opening stock: the collection pick, the rejected flag and the choice of stock table.
    ''' </summary>
    Private Sub Chkopnstk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Chkopnstk.CheckedChanged
        ' One flag switches every opening-stock control together.
        For Each c As Control In New Control() {cmbCollectionNo, Label3, cbRejected, CheckBox1, CheckBox2, CheckBox3, RadioRaw, RadioFinished, RadioTemporary}
            c.Enabled = Chkopnstk.Checked
        Next
        cbRejected.Visible = Chkopnstk.Checked
        RadioTemporary.Visible = Chkopnstk.Checked
    End Sub

    Private Sub btnaddlist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnaddlist.Click
        ' A True result from checkCarpetNo stops the add, and so does a False from adddata_list,
        ' which means a required field is empty.
        If checkCarpetNo(txtcarpetno.Text) Then Exit Sub
        If adddata_list() = False Then Exit Sub
        clear_add()
        ' The serial number counts up only after a line has been added.
        txtsrno.Text = Val(txtsrno.Text) + 1
        btnsavedata.Enabled = True
        ' Called after the add, so the line just listed already counts in the next proposal.
        auto_crptno()
        txtcarpetno.Focus()
    End Sub

    Private Sub btncanceldata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btncanceldata.Click
        Panelprinttype.Visible = False
    End Sub

    ''' <summary>
    ''' The collection's rows go to ListView2 to pick quality, design, size, colour and shape from.
    ''' </summary>
    Function loadCollectionList() As Boolean
        ' The rows of the previous collection are removed first.
        ListView2.Items.Clear()
        Dim cmd As New MySqlCommand("select * from collection where collectionno=@collectionno order by quality,design", con)
        cmd.Parameters.AddWithValue("@collectionno", cmbCollectionNo.Text)
        Dim reader As MySqlDataReader = cmd.ExecuteReader()
        While reader.Read
            ' Column 0 is skipped. Columns 1 to 5 become the text and four subitems that
            ' ListView2_Click reads as quality, design, size, colour and shape.
            Dim it As ListViewItem = ListView2.Items.Add(reader.GetValue(1).ToString)
            For c As Integer = 2 To 5
                it.SubItems.Add(reader.GetValue(c).ToString)
            Next
        End While
        reader.Close()
        If ListView2.Items.Count = 0 Then
            MsgBox("Collection No.'" & cmbCollectionNo.Text & "' does not exist.", MsgBoxStyle.Exclamation, "Not Exist")
            cmbCollectionNo.Text = ""
        Else
            ListView2.Visible = True
            ListView2.Focus()
        End If
    End Function

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' With several rows selected, the last index wins. With none selected, indxx keeps its
        ' earlier value.
        insxx = ListView2.SelectedIndices()
        For Each index As Object In insxx
            indxx = index
        Next
    End Sub

    Private Sub ListView2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.Click
        ' An indxx that is out of range for the current rows is ignored by the empty Catch.
        Try
            cmbquality.Text = ListView2.Items(indxx).Text
            cmbdesign.Text = ListView2.Items(indxx).SubItems(1).Text
            ' Setting the size raises cmbsiz.TextChanged, so the area and total follow the picked
            ' row.
            cmbsiz.Text = ListView2.Items(indxx).SubItems(2).Text
            cmbcolor.Text = ListView2.Items(indxx).SubItems(3).Text
            cmbShape.Text = ListView2.Items(indxx).SubItems(4).Text
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ListView2.Visible = False
        cmbsiz.Focus()
    End Sub

    Private Sub ListView2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.LostFocus
        ListView2.Visible = False
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyCode = Keys.Escape Then
            ListView2.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter applies the highlighted row and closes the list, the same as a click followed
            ' by a double-click.
            ListView2_Click(sender, e)
            ListView2.Visible = False
            cmbsiz.Focus()
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The same last-selected-wins rule as ListView2, here into indx.
        indexs = ListView1.SelectedIndices()
        For Each index As Object In indexs
            indx = index
        Next
    End Sub

    ''' <summary>
    ''' The chosen line goes into the Panel12 editor.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' This guard covers an indx that points past the end after rows were removed.
        If indx >= ListView1.Items.Count Then Exit Sub
        Dim it As ListViewItem = ListView1.Items(indx)
        ' The columns follow the order of adddata_list: 1 quality, 2 design, 3 size, 4 colour, 6
        ' rate and 9 shape. Column 8 holds the rejected flag.
        cmbPquality.Text = it.SubItems(1).Text
        cmbPdesign.Text = it.SubItems(2).Text
        cmbPsize.Text = it.SubItems(3).Text
        cmbPcolor.Text = it.SubItems(4).Text
        cmbPshape.Text = it.SubItems(9).Text
        txtPrate.Text = it.SubItems(6).Text
        Panel12.Visible = True
        Panel12.Enabled = True
    End Sub

    Private Sub btnPupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPupdate.Click
        Dim it As ListViewItem = ListView1.Items(indx)
        it.SubItems(1).Text = cmbPquality.Text
        it.SubItems(2).Text = cmbPdesign.Text
        it.SubItems(3).Text = cmbPsize.Text
        it.SubItems(4).Text = cmbPcolor.Text
        it.SubItems(9).Text = cmbPshape.Text
        ' The area is recomputed in the unit now selected on the form, which need not be the unit
        ' used when the line was added.
        calculateArea(cmbPsize.Text, unitName())
        it.SubItems(5).Text = cAREA
        it.SubItems(6).Text = Format(Val(txtPrate.Text), "0.00")
        ' For example, an area of 24 and a rate of 12.5 store a total of "300.00".
        it.SubItems(7).Text = Format(cAREA * Val(txtPrate.Text), "0.00")
        Panel12.Visible = False
    End Sub

    Private Sub btnPdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPdelete.Click
        ListView1.Items.RemoveAt(indx)
        ' adddata_list uses i as the index of the row it has just added, so i must equal the row
        ' count after any removal.
        i = ListView1.Items.Count
        Panel12.Visible = False
    End Sub

    Private Sub btnPclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPclose.Click
        Panel12.Visible = False
    End Sub

    Private Sub BtnRemuv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRemuv.Click
        ' The selection is copied to a list first, because removing items changes SelectedItems
        ' while it is being walked.
        For Each it As ListViewItem In ListView1.SelectedItems.Cast(Of ListViewItem).ToList
            it.Remove()
        Next
        i = ListView1.Items.Count
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The challan and contractor id are handed over through purchno and purnam before the
        ' editor opens.
        purchno = txtchallan.Text
        purnam = txtnameid.Text
        Dim frm As New Editpurchasecarpet
        frm.ShowDialog()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frm As New Contractor
        frm.ShowDialog()
        ' The ids are reloaded so that a contractor added in the dialog can be picked at once.
        aoto_nam()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim frm As New purchase_mat_bill
        frm.ShowDialog()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' A new instance runs Load again and so gets a fresh challan number, carpet number and
        ' empty list.
        Me.Close()
        Dim frm As New Purchasecarpet
        frm.ShowDialog()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Dim SK As New StockDetail
        ' Shown without waiting, so this form stays usable.
        SK.Show()
    End Sub

    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        Dim frm As New ordersheet
        frm.ShowDialog()
    End Sub

    Private Sub btnCreateCollection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateCollection.Click
        Dim frm As New createCollection
        frm.ShowDialog()
        ' Cleared because loadCollection only adds.
        cmbCollectionNo.Items.Clear()
        loadCollection()
    End Sub

    ''' <summary>
    ''' The lines of the list to Excel, one row a line from row 2.
    ''' </summary>
    Private Sub btnPrintToExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintToExcel.Click
        Dim oXL As New Excel.Application
        ' The workbook is opened from a template under the program folder and is not changed on
        ' disk; the result goes to a new file.
        Dim oWB As Excel.Workbook = oXL.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\purchase.xls")
        Dim oSheet As Excel.Worksheet = oWB.Worksheets("sheet1")
        For r As Integer = 0 To ListView1.Items.Count - 1
            For c As Integer = 0 To ListView1.Items(r).SubItems.Count - 1
                ' Row r+2 leaves the first sheet row to the template, and c+1 is used because
                ' Excel counts columns from 1.
                oSheet.Cells(r + 2, c + 1) = ListView1.Items(r).SubItems(c).Text
            Next
        Next
        oXL.Application.Visible = True
        ' The name uses underscores where a date or time would have slashes or colons, which
        ' Windows file names do not allow.
        oWB.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label1.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
    End Sub

    ' Events with nothing to do.
    Private Sub nothing_Event(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.Click, Label2.Click, Panel2.Paint, Panel4.Paint, _
            RadioRaw.CheckedChanged, cmbdat.ValueChanged, txtbalance.TextChanged, txtcarpetno.TextChanged, txtchallan.TextChanged, txtorderno.TextChanged, _
            txtremark.TextChanged, txtweight.TextChanged, cmbquality.SelectedIndexChanged, cmbdesign.SelectedIndexChanged, cmbcolor.SelectedIndexChanged, _
            cmbShape.SelectedIndexChanged, cmbstdsiz.SelectedIndexChanged, cmbCollectionNo.SelectedIndexChanged, cmbPcolor.SelectedIndexChanged, _
            cmbPsize.SelectedIndexChanged, cmbPcolor.KeyPress, CheckBox1.CheckedChanged, cbRejected.CheckedChanged, Button4.Click, btnaddlist.KeyDown
    End Sub
End Class
