Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Public Class purchase_mat_bill

    ''' <summary>
    ''' Fills cmbordno with each distinct slipno, in sorted order. The reader is closed because the
    ''' shared connection allows only one open reader.
    ''' </summary>
    Private Sub purchase_mat_bill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim obj As New MySqlCommand("select distinct (slipno) from placematorder order by slipno", con)
        Dim objrdr As MySqlDataReader = obj.ExecuteReader()
        While (objrdr.Read())
            cmbordno.Items.Add(objrdr.GetString(0))
        End While
        objrdr.Close()
    End Sub

    ' Prints the order lines of placematorder under the header of osdates (quotation no and date,
    ' state code, discount, delivery and freight) on the material order template.
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        ' Only an empty order number is rejected. Typed text not in the list still runs both
        ' queries.
        If cmbordno.Text = "" Then
            MsgBox("Some Field Empty")
            Exit Sub
        End If
        ' Excel is made visible before the cells are filled.
        Dim xlApp As New Excel.Application
        Dim xlWb As Excel.Workbook = xlApp.Workbooks.Open(Windows.Forms.Application.StartupPath & "\Common Files\ReportToExcel\material_order.xls")
        Dim XLSht As Excel.Worksheet = xlWb.Worksheets("sheet1")
        xlApp.Application.Visible = True
        XLSht.Cells(2, 1) = CompanyNam
        XLSht.Cells(3, 1) = CompanyAddress1
        XLSht.Cells(5, 1) = "Order No: " & cmbordno.Text
        ' The slip number is matched against osno. If several rows match, the last one fills row
        ' 6.
        Dim cmd As New MySqlCommand("select pono,ostart,ocomp,disc,delvry,fret from osdates where osno=@osno", con)
        cmd.Parameters.AddWithValue("@osno", cmbordno.Text)
        Dim dr As MySqlDataReader = cmd.ExecuteReader
        While dr.Read = True
            XLSht.Cells(6, 1) = "Quotation No: " & dr.GetString(0) & "  Date: " & dr.GetString(1) & "  State Code: " & dr.GetString(2)
            XLSht.Cells(6, 5) = "Discount: " & dr.GetString(3) & "  Delivery: " & dr.GetString(4) & "  Freight: " & dr.GetString(5)
        End While
        dr.Close()
        ' Order lines start at sheet row 8.
        Dim count As Integer = 8
        Dim amount As Double = 0
        cmd = New MySqlCommand("select id,odate,material,submaterial,lotno,qunatity,rate from placematorder where slipno=@slipno", con)
        cmd.Parameters.AddWithValue("@slipno", cmbordno.Text)
        dr = cmd.ExecuteReader
        While dr.Read = True
            ' These are rewritten for every line, so the last line's name and date remain.
            XLSht.Cells(4, 1) = "Name: " & dr.GetString(0)
            XLSht.Cells(4, 5) = "Order Date: " & dr.GetString(1)
            ' Fields 2 to 6 go to columns 1 to 5. For quantity "10" and rate "2.5", column 6 gets
            ' 25. Val turns non-numeric text into 0.
            For c As Integer = 2 To 6
                XLSht.Cells(count, c - 1) = dr.GetString(c)
            Next
            XLSht.Cells(count, 6) = Val(dr.GetString(5)) * Val(dr.GetString(6))
            amount += Val(dr.GetString(5)) * Val(dr.GetString(6))
            count = count + 1
        End While
        dr.Close()
        ' With 3 lines on rows 8 to 10, count ends at 11, so the total sits on row 12 after one
        ' blank row.
        XLSht.Cells(count + 1, 5) = "Total"
        XLSht.Cells(count + 1, 6) = amount
        ' A timestamped copy is saved, so the template stays unchanged and Excel remains open.
        xlWb.SaveAs(Windows.Forms.Application.StartupPath & "\Common Files\XL_Report\purchase_order_" & cmbordno.Text & "_" & Format(Now, "d_M_yyyy H_m"))
    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        FadeClose(Me)
    End Sub
End Class
