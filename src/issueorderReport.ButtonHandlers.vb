Imports MySql.Data.MySqlClient
Partial Public Class issueorderReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the report rows, then the material rows of ListView4, to a copy of the is_report
    ''' workbook in XL_Report and shows it.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim xlApp As New Microsoft.Office.Interop.Excel.Application
        Dim xlWorkb As Microsoft.Office.Interop.Excel.Workbook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\is_report.xls")
        Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet = xlWorkb.Worksheets(1)
        Dim r As Integer = 1
        xlSheet.Cells(r, 1) = "Issued To : " & txtId.Text & "   Slip No. : " & cmbSlip.Text & "   Order No : " & txtOrder.Text
        ' Exports the list first, then ListView4, each as a row of column titles followed by one
        ' row per item, with no gap between them. For example, three list items fill rows 2 to 6,
        ' and ListView4's titles go on row 7.
        For Each lv As ListView In {list, ListView4}
            r = r + 1
            For c As Integer = 0 To lv.Columns.Count - 1
                xlSheet.Cells(r, c + 1) = lv.Columns(c).Text
            Next
            For Each item As ListViewItem In lv.Items
                r = r + 1
                ' SubItems(0) is the item's own text, so the first cell lands in column 1 and each
                ' sub-item in the next column.
                For c As Integer = 0 To item.SubItems.Count - 1
                    xlSheet.Cells(r, c + 1) = item.SubItems(c).Text
                Next
            Next
        Next
        ' The time stamp gives each export its own file name, so is_report.xls itself is left
        ' unchanged. Excel is then shown to the user and left running.
        xlWorkb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\Issued_Order_Report_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        xlApp.Visible = True
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Id and slip show that slip, id and order that order, id alone all of the weaver's orders.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The slip box is checked before the order box, so if both are filled the slip report
        ' wins.
        If txtId.Text = "" Then
            MsgBox("Please Select Id.", MsgBoxStyle.Exclamation, "Required")
        ElseIf cmbSlip.Text <> "" Then
            showData()
        ElseIf txtOrder.Text <> "" Then
            showDataidos()
        Else
            showDataid()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        txtId.Text = ""
        ' The slip list depends on the chosen id, so it is emptied here and not refilled until an
        ' id is picked again.
        cmbSlip.Items.Clear()
        cmbSlip.Text = ""
        txtOrder.Text = ""
        txtDate.Text = ""
        list.Items.Clear()
        loadId()
        loadosno()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Hides the detail panel that a double-click on the list opens.
        Panel5.Visible = False
    End Sub

    Private Sub cmbSlip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbSlip.SelectedIndexChanged
        ' Picking a slip fills the date, and the id too when the id box is empty.
        loadAllRecord()
    End Sub

    Private Sub txtOrder_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOrder.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Unlike Button3, this runs the order report even when no id is chosen.
            showDataidos()
        End If
    End Sub

    ''' <summary>
    ''' Opens the detail panel for the row: the carpet line, the yarn one piece needs
    ''' (materialsetting) and the yarn issued to the weaver for that order (issuedmaterial).
    ''' </summary>
    Private Sub list_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles list.MouseDoubleClick
        ' Row 88 reads sub-items 1 to 6, so a row needs at least seven cells. The spacer and
        ' totals rows have an empty first cell, so they are skipped.
        If list.SelectedItems.Count = 0 OrElse list.SelectedItems(0).SubItems.Count < 7 OrElse list.SelectedItems(0).Text = "" Then Exit Sub
        Dim row As ListViewItem = list.SelectedItems(0)
        ListView1.Items.Clear()
        ListView2.Items.Clear()
        ListView3.Items.Clear()
        lblisuto.Text = "Issued To : " & txtId.Text
        lblisudate.Text = "Order Sheet No. : " & row.Text
        ' Cells are rearranged to quality, design, colour, size, then sub-items 5 and 6 of the
        ' row, with a count of 1.
        ListView1.Items.Add(New ListViewItem({row.SubItems(4).Text, row.SubItems(1).Text, row.SubItems(2).Text, row.SubItems(3).Text, row.SubItems(5).Text, row.SubItems(6).Text, "1"}))
        Dim cmd As New MySqlCommand("select material,submaterial,quantity from materialsetting where quality=@quality and design=@design and color=@color", con)
        cmd.Parameters.AddWithValue("@quality", row.SubItems(4).Text)
        cmd.Parameters.AddWithValue("@design", row.SubItems(1).Text)
        cmd.Parameters.AddWithValue("@color", row.SubItems(2).Text)
        ' Both queries share con, so this reader has to be closed before the second ExecuteReader
        ' runs on that connection.
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        While rd.Read
            ListView2.Items.Add(New ListViewItem({rd(0) & "", rd(1) & "", rd(2) & "", row.SubItems(5).Text}))
        End While
        rd.Close()
        cmd = New MySqlCommand("select challan,dat,material,submaterial,quantity,osno,id,slipno from issuedmaterial where id=@id and osno=@osno", con)
        cmd.Parameters.AddWithValue("@id", txtId.Text)
        ' The row's first cell is used as the order number to match issuedmaterial.osno.
        cmd.Parameters.AddWithValue("@osno", row.Text)
        rd = cmd.ExecuteReader
        While rd.Read
            ' The empty sixth cell keeps the later values under their own columns.
            ListView3.Items.Add(New ListViewItem({rd(0) & "", rd(1) & "", rd(2) & "", rd(3) & "", rd(4) & "", "", rd(5) & "", rd(6) & "", rd(7) & ""}))
        End While
        rd.Close()
        Panel5.Visible = True
        ' BringToFront puts the panel above the list it overlaps.
        Panel5.BringToFront()
    End Sub

    Private Sub list_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles list.SelectedIndexChanged

    End Sub

    Private Sub txtOrder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOrder.SelectedIndexChanged

    End Sub

    Private Sub GroupBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox1.Enter

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub
End Class
