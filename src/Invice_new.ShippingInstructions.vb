' Three routines fill Excel shipping-instruction templates from the packinginfo row that matches
' the form's Pac_No and buyer_code, then save a copy and show Excel. Each one opens a template
' under the startup folder, reads the row through the shared connection con (which must already be
' open), and writes text columns into fixed cells. Multiline text is split with a Multiline
' TextBox, and each line goes one row lower. If reading that row fails, quitExcel is called and
' the error is rethrown. Otherwise the workbook is saved with a timestamped name, made visible and
' handed to releaseObject.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.Text

Partial Public Class Invice_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills "shipng inst.xls" from the first matching packinginfo row only, because the loop exits
    ''' after one pass. It looks up buyer details on a second connection while that row's reader is
    ''' still open.
    ''' </summary>
    Function prnt_shipng()
        Dim prtr As New MySqlCommand
        Dim bcmd As New MySqlCommand
        Dim adr As String
        Dim y As Integer
        Dim pdr, bdr As MySqlDataReader
        Dim shipper As Excel.Range
        Dim sql, sql1 As String
        Dim buyaddr As New TextBox
        buyaddr.Multiline = True
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipng inst.xls")
        Dim xlWorkSheet As Excel.Worksheet
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        'conduct the query

        sql = "select * from packinginfo where PackingListNo=@pacno and BuyerCode=@bcode"

        ' The reader stays open on con until the Finally block closes it. MySQL allows only one
        ' open reader per connection, so the nested buyer query below must run on con1.
        prtr = New MySqlCommand(sql, con)
        prtr.Parameters.AddWithValue("@pacno", Pac_No)
        prtr.Parameters.AddWithValue("@bcode", buyer_code)
        pdr = prtr.ExecuteReader
        Try
        While pdr.Read
            adr = pdr.GetString(4)
            buyaddr.Text = adr
            ' Lines.Length sets how many rows are written. For example, a three-line address in
            ' column 4 fills A36, A37 and A38, and an empty string writes nothing.
            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(36 + y, 1) = buyaddr.Lines(y).ToString
            Next
            buyaddr.Text = pdr.GetString(2)
            For y = 0 To buyaddr.Lines.Length - 1
            Next
            Try
                ' con1 is opened here and closed on both the success and the failure path, so each
                ' call starts with it closed.
                con1.Open()
                sql1 = "select * from buyer where bcode=@bcode"
                bcmd = New MySqlCommand(sql1, con1)
                bcmd.Parameters.AddWithValue("@bcode", buyer_code)
                bdr = bcmd.ExecuteReader
                While bdr.Read
                    ' Only the first buyer row is used. Column 3 goes to A12, and the column 4
                    ' address lines go to F4 and down.
                    xlWorkSheet.Cells(12, 1) = bdr.GetString(3)
                    buyaddr.Text = bdr.GetString(4)
                    For y = 0 To buyaddr.Lines.Length - 1
                        xlWorkSheet.Cells(4 + y, 6) = buyaddr.Lines(y).ToString
                    Next
                    Exit While
                End While
                bdr.Close()
                con1.Close()
            Catch ex As Exception
                ' Any buyer lookup error is swallowed, so the sheet is still produced without the
                ' buyer block. bdr is checked because ExecuteReader may have thrown before it was
                ' assigned.
                con1.Close()
                If bdr IsNot Nothing Then bdr.Close()
            End Try

            buyaddr.Text = pdr.GetString(18)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(21 + y, 1) = buyaddr.Lines(y).ToString
            Next

            ' A24 receives the invoice number, while column 16's lines start at I24 on the same
            ' row.
            xlWorkSheet.Cells(24, 1) = Inv_No
            buyaddr.Text = pdr.GetString(16)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(24 + y, 9) = buyaddr.Lines(y).ToString
            Next

            buyaddr.Text = pdr.GetString(15)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(28 + y, 1) = buyaddr.Lines(y).ToString
            Next

            buyaddr.Text = pdr.GetString(14)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(32 + y, 1) = buyaddr.Lines(y).ToString
            Next
            ' The same column 14 text is written a second time, from D32 down, so columns A and D
            ' from row 32 carry identical lines.
            buyaddr.Text = pdr.GetString(14)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(32 + y, 4) = buyaddr.Lines(y).ToString
            Next

            buyaddr.Text = pdr.GetString(6)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(36 + y, 6) = buyaddr.Lines(y).ToString
            Next
            Exit While
        End While
        Catch ex As Exception
            ' Excel is shut down through quitExcel before the exception is rethrown to the caller,
            ' and Finally still closes pdr on both paths.
            quitExcel(xlApp, xlWorkBook, xlWorkSheet)
            Throw
        Finally
            pdr.Close()
        End Try

        Try
            ' The stamp has minute resolution on the 24-hour clock, so morning and afternoon runs
            ' get different names. If SaveAs throws, the workbook goes to a fixed fallback name.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstr_" & Format(Date.Now, "d_M_yyyy H_m"))
        Catch ex As Exception
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinst_B")
        End Try

        ' Excel is made visible before the COM references are passed to releaseObject, so the
        ' saved workbook stays open for the user.
        xlApp.Visible = True
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Function

    ''' <summary>
    ''' Builds the printable instruction from "shipping_inst_print.xls". It combines the packing
    ''' date, the first packinginfo row, the buyer's city and the invoice row, with each lookup in
    ''' its own Try.
    ''' </summary>
    Function shipping()
        Dim iamount As Decimal
        Dim prtr As New MySqlCommand
        Dim bcmd As New MySqlCommand
        Dim adr As String
        Dim y As Integer
        Dim pdr, bdr As MySqlDataReader
        Dim shipper As Excel.Range
        Dim sql, sql1, sql4 As String
        Dim shpdate As String
        Dim buyaddr As New TextBox
        buyaddr.Multiline = True
        Try
            ' Only the first packing date is kept. If there is no row or the query fails, shpdate
            ' stays Nothing and A27 is written from that.
            sql4 = "select distinct(PackingDate) from packinggeneral where invoiceno=@invno"
            bcmd = New MySqlCommand(sql4, con)
            bcmd.Parameters.AddWithValue("@invno", Inv_No)
            bdr = bcmd.ExecuteReader
            While bdr.Read
                shpdate = bdr.GetString(0)
                Exit While
            End While
            bdr.Close()
        Catch ex As Exception
            If bdr IsNot Nothing Then bdr.Close()
        End Try

        Dim xlApp As Excel.Application
        Dim xlWorkBook As Excel.Workbook
        Dim xlWorkSheet As Excel.Worksheet
        xlApp = New Excel.Application
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipping_inst_print.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        'conduct the query
        sql = "select * from packinginfo where PackingListNo=@pacno and BuyerCode=@bcode"
        prtr = New MySqlCommand(sql, con)
        prtr.Parameters.AddWithValue("@pacno", Pac_No)
        prtr.Parameters.AddWithValue("@bcode", buyer_code)
        pdr = prtr.ExecuteReader
        Try
        ' As in prnt_shipng, only the first row is used. Column 4 is read into adr but is written
        ' later, at F44.
        While pdr.Read
            adr = pdr.GetString(4)
            sql1 = pdr.GetString(2)
            buyaddr.Text = sql1
            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(9 + y, 6) = buyaddr.Lines(y).ToString
            Next
            sql1 = pdr.GetString(5)
            buyaddr.Text = sql1
            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(10 + y, 1) = buyaddr.Lines(y).ToString
            Next

            buyaddr.Text = pdr.GetString(3)
            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(12 + y, 6) = buyaddr.Lines(y).ToString
            Next

            buyaddr.Text = pdr.GetString(18)
            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(23 + y, 1) = buyaddr.Lines(y).ToString
            Next

            ' A26 gets the invoice number. Column 15's lines start at F26 and column 11's at H26,
            ' while C26 is filled with the invoice amount further down.
            xlWorkSheet.Cells(26, 1) = Inv_No
            buyaddr.Text = pdr.GetString(15)
            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(26 + y, 6) = buyaddr.Lines(y).ToString
            Next
            buyaddr.Text = pdr.GetString(11)
            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(26 + y, 8) = buyaddr.Lines(y).ToString
            Next
            xlWorkSheet.Cells(27, 1) = shpdate
            buyaddr.Text = pdr.GetString(16)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(30 + y, 6) = buyaddr.Lines(y).ToString
            Next

            ' These columns are written whole into single cells, without splitting into lines.
            xlWorkSheet.Cells(33, 1) = pdr.GetString(14)
            xlWorkSheet.Cells(33, 3) = pdr.GetString(10)
            ' odrno_dat is a form-level value, not part of the packinginfo row.
            xlWorkSheet.Cells(33, 8) = odrno_dat

            buyaddr.Text = pdr.GetString(4)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(44 + y, 6) = buyaddr.Lines(y).ToString

            Next

            buyaddr.Text = pdr.GetString(6)

            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(44 + y, 1) = buyaddr.Lines(y).ToString
            Next
            Exit While
        End While
        Catch ex As Exception
            quitExcel(xlApp, xlWorkBook, xlWorkSheet)
            Throw
        Finally
            pdr.Close()
        End Try
        Try
            sql4 = "select distinct(city) from buyer where bcode=@bcode"
            bcmd = New MySqlCommand(sql4, con)
            bcmd.Parameters.AddWithValue("@bcode", buyer_code)
            bdr = bcmd.ExecuteReader
            While bdr.Read
                ' Only the first distinct city is written, to A18. A failed lookup leaves that
                ' cell as it is in the template.
                xlWorkSheet.Cells(18, 1) = bdr.GetString(0)
                Exit While
            End While
            bdr.Close()
        Catch ex As Exception
            bdr.Close()
        End Try
        ' iamount is reset so that C26 receives 0 when the invoice has no row. For example, a
        ' column 4 value of "1250.50" becomes 1250.50 through CDec.
        iamount = 0
        Try
            sql4 = "select * from invoice where invoiceno=@invno"
            bcmd = New MySqlCommand(sql4, con)
            bcmd.Parameters.AddWithValue("@invno", Inv_No)
            bdr = bcmd.ExecuteReader
            While bdr.Read
                iamount = CDec(bdr.GetString(4))
                xlWorkSheet.Cells(30, 1) = bdr.GetString(2)
                xlWorkSheet.Cells(30, 3) = bdr.GetString(1)
                xlWorkSheet.Cells(30, 4) = bdr.GetString(3)
                xlWorkSheet.Cells(36, 1) = bdr.GetString(7)
                xlWorkSheet.Cells(36, 3) = bdr.GetString(8)
                Exit While
            End While
            bdr.Close()
            ' If CDec or any read above throws, the Catch skips this line, so C26 keeps its
            ' template content rather than 0.
            xlWorkSheet.Cells(26, 3) = iamount
        Catch ex As Exception
            bdr.Close()
            ' The error is only shown to the user, and the method goes on to save the partly
            ' filled workbook.
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' This uses the same minute-resolution stamp as prnt_shipng, with a fixed fallback
            ' name if SaveAs throws.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstrprint_" & Format(Date.Now, "d_M_yyyy H_m"))
        Catch ex As Exception
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstprint_B")
        End Try

        xlApp.Visible = True
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Function

    ''' <summary>
    ''' Fills "shipng inst2.xls". Unlike the other two routines, this loop has no Exit While, so
    ''' every matching row is written to the same cells.
    ''' </summary>
    Function prnt_shipng2()
        Dim prtr As New MySqlCommand
        Dim bcmd As New MySqlCommand
        Dim adr As String
        Dim y As Integer
        Dim pdr, bdr As MySqlDataReader
        Dim shipper As Excel.Range
        Dim sql, sql1 As String
        Dim buyaddr As New TextBox
        buyaddr.Multiline = True
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\shipng inst2.xls")
        Dim xlWorkSheet As Excel.Worksheet
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        'conduct the query

        sql = "select * from packinginfo where PackingListNo=@pacno and BuyerCode=@bcode"

        prtr = New MySqlCommand(sql, con)
        prtr.Parameters.AddWithValue("@pacno", Pac_No)
        prtr.Parameters.AddWithValue("@bcode", buyer_code)
        pdr = prtr.ExecuteReader
        Try
        ' With several matching rows, the last row's values win. However, if a later address has
        ' fewer lines, rows below it keep the earlier row's leftover lines. For example, 4 lines
        ' then 2 lines leaves A11 and A12 from the first row.
        While pdr.Read
            adr = pdr.GetString(4)
            buyaddr.Text = adr
            For y = 0 To buyaddr.Lines.Length - 1
                xlWorkSheet.Cells(9 + y, 1) = buyaddr.Lines(y).ToString
            Next

            buyaddr.Text = pdr.GetString(2)
            For y = 0 To buyaddr.Lines.Length - 1
            Next

            buyaddr.Text = pdr.GetString(18)
            For y = 0 To buyaddr.Lines.Length - 1
            Next

            ' The invoice number goes to F3 and does not depend on the row being read.
            xlWorkSheet.Cells(3, 6) = Inv_No

            buyaddr.Text = pdr.GetString(16)

            For y = 0 To buyaddr.Lines.Length - 1

                xlWorkSheet.Cells(14 + y, 1) = buyaddr.Lines(y).ToString
            Next
        End While
        Catch ex As Exception
            quitExcel(xlApp, xlWorkBook, xlWorkSheet)
            Throw
        Finally
            pdr.Close()
        End Try

        Try
            ' The name stamp gives minute resolution on the 24-hour clock, with shpinst2_B as the
            ' fixed fallback if SaveAs throws.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinstr2_" & Format(Date.Now, "d_M_yyyy H_m"))
        Catch ex As Exception
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\shpinst2_B")
        End Try

        xlApp.Visible = True
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Function

End Class
