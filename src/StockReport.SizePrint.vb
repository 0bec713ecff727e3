' Builds an Excel stock-by-size report from the in-stock rows of the MySQL finishedstock table,
' starting from a template workbook. An outer query on con lists the sizes to report: every
' in-stock size, or only the sizes in ListBox7, further filtered by order number and quality when
' those boxes are ticked. For each size, a second query on con1 reads the matching rows, counts
' them and totals their area through calculateArea, which is read back from the shared cAREA
' field. Each size gets one sheet row, and a grand count goes two rows below the last one. The
' workbook is then shown, saved under a timestamped name and its COM objects are released.
Imports System.IO
Imports Microsoft.Office.Interop
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    Public Function printSize() As Boolean
        Dim cntr As Integer = 0
        ' The sheet row being written, starting at row 7 because row 6 holds column headers. The
        ' third size reported therefore lands on row 9.
        Dim i As Integer = 7
        Dim area As Double = 0
        Dim k As Integer = 0
        Dim count As Integer = 0
        ' cntr and area are per-size totals reset after each size, while k and ar accumulate
        ' across all sizes.
        Dim ar As Double = 0
        Dim xlAPP As New Excel.Application
        Dim xlwrkbk As Excel.Workbook = xlAPP.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\size.xls")
        Dim xlsheet As Excel.Worksheet = xlwrkbk.Worksheets("sheet1")
        xlsheet.Cells(1, 1) = ""
        xlsheet.Cells(2, 1) = ""
        ' The reader is declared outside Try so that Finally can close it if a query throws.
        Dim rsread As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
        ' If neither radio button is checked, no data rows are written and the grand total of 0
        ' goes to row 9.
        If RadioButton14.Checked = True Then
            Dim requiredsizes As String
            ' CheckBox28 adds an order-number filter taken from ComboBox3, and Chkqlity adds a
            ' quality filter taken from cmbqlty. Both parameters are bound below whichever text is
            ' chosen.
            If Chkqlity.Checked = True And CheckBox28.Checked = True Then
                requiredsizes = "select distinct(siz) from finishedstock where instock=1 and osno=@osno and quality =@quality"
            ElseIf CheckBox28.Checked = True Then
                requiredsizes = "select distinct(siz) from finishedstock where instock=1 and osno=@osno"
            ElseIf Chkqlity.Checked = True Then
                requiredsizes = "select distinct(siz) from finishedstock where instock=1 and quality =@quality"
            Else
                requiredsizes = "select distinct(siz) from finishedstock where instock=1 "
            End If
            Dim rscmd As New MySql.Data.MySqlClient.MySqlCommand(requiredsizes, con)
            rscmd.Parameters.AddWithValue("@osno", ComboBox3.Text)
            rscmd.Parameters.AddWithValue("@quality", cmbqlty.Text)
            ' This reader keeps con busy for the whole loop, so the per-size detail query must run
            ' on the separate con1.
            rsread = rscmd.ExecuteReader
            While (rsread.Read = True)
                Dim chk As String
                ' con1 is opened here for each size and closed again once that size's row is
                ' written.
                con1.Open()
                If Chkqlity.Checked = True And CheckBox28.Checked = True Then
                    chk = "select * from finishedstock where siz=@siz and instock=1  and quality =@quality and osno=@osno"
                ElseIf CheckBox28.Checked = True Then
                    chk = "select * from finishedstock where siz=@siz and instock=1  and osno=@osno"
                ElseIf Chkqlity.Checked = True Then
                    chk = "select * from finishedstock where siz=@siz and instock=1  and quality =@quality"
                Else
                    chk = "select * from finishedstock where siz=@siz and instock=1 "
                End If
                Dim chcmd As New MySql.Data.MySqlClient.MySqlCommand(chk, con1)
                ' The size from the outer reader selects the detail rows. The detail query repeats
                ' the same filters so the count matches the listed size.
                chcmd.Parameters.AddWithValue("@siz", rsread.GetValue(0))
                chcmd.Parameters.AddWithValue("@quality", cmbqlty.Text)
                chcmd.Parameters.AddWithValue("@osno", ComboBox3.Text)
                Dim chread As MySql.Data.MySqlClient.MySqlDataReader = chcmd.ExecuteReader
                While (chread.Read = True)
                    Dim mesur = ""
                    ' Columns are read by position from select *: ordinal 8 is the unit code and
                    ' ordinal 4 is the measurement passed to calculateArea.
                    mesur = chread.GetValue(8)
                    ' The unit code is trimmed so that a padded value still matches. A code other
                    ' than M, F, I, P or Y skips calculateArea and adds no area.
                    mesur = Trim(mesur)
                    cntr = cntr + 1
                    ' cAREA is reset before each row so that a row with an unrecognised unit adds
                    ' 0 rather than the previous row's area.
                    cAREA = 0
                    If mesur = "M" Then
                        calculateArea(chread.GetValue(4), "Meter")
                    ElseIf mesur = "F" Then
                        calculateArea(chread.GetValue(4), "Feet")
                    ElseIf mesur = "I" Then
                        calculateArea(chread.GetValue(4), "Inch")
                    ElseIf mesur = "P" Then
                        calculateArea(chread.GetValue(4), "Piece")
                    ElseIf mesur = "Y" Then
                        calculateArea(chread.GetValue(4), "Yard")
                    End If
                    ' For example, two rows with areas 1.5 and 2.0 give cntr = 2 and area = 3.5
                    ' for that size.
                    area = area + cAREA
                End While
                ' Columns E, F and G take the size, the piece count and the area.
                xlsheet.Cells(i, 5) = rsread.GetValue(0)
                xlsheet.Cells(i, 6) = cntr
                xlsheet.Cells(i, 7) = area
                chread.Close()
                con1.Close()
                ar = ar + area
                k = k + cntr
                cntr = 0
                area = 0
                i = i + 1
            End While
            rsread.Close()
        ElseIf RadioButton12.Checked = True Then
            ' Each ListBox7 entry is queried separately, and an entry with no in-stock rows writes
            ' no sheet row.
            For count = 0 To ListBox7.Items.Count - 1
                Dim requiredsizes As String
                If Chkqlity.Checked = True And CheckBox28.Checked = True Then
                    requiredsizes = "select distinct(siz) from finishedstock where instock=1 and siz= @item and osno=@osno and quality =@quality"
                ElseIf CheckBox28.Checked = True Then
                    requiredsizes = "select distinct(siz) from finishedstock where instock=1 and siz= @item and osno=@osno "
                ElseIf Chkqlity.Checked = True Then
                    requiredsizes = "select distinct(siz) from finishedstock where instock=1 and siz= @item and quality =@quality"
                Else
                    requiredsizes = "select distinct(siz) from finishedstock where instock=1 and siz= @item"
                End If
                Dim rscmd As New MySql.Data.MySqlClient.MySqlCommand(requiredsizes, con)
                rscmd.Parameters.AddWithValue("@item", ListBox7.Items(count))
                rscmd.Parameters.AddWithValue("@osno", ComboBox3.Text)
                rscmd.Parameters.AddWithValue("@quality", cmbqlty.Text)
                rsread = rscmd.ExecuteReader
                While (rsread.Read = True)
                    Dim chk As String
                    con1.Open()
                    If Chkqlity.Checked = True And CheckBox28.Checked = True Then
                        chk = "select * from finishedstock where siz=@siz and instock=1  and quality =@quality and osno=@osno"
                    ElseIf CheckBox28.Checked = True Then
                        chk = "select * from finishedstock where siz=@siz and instock=1  and osno=@osno"
                    ElseIf Chkqlity.Checked = True Then
                        chk = "select * from finishedstock where siz=@siz and instock=1  and quality =@quality"
                    Else
                        chk = "select * from finishedstock where siz=@siz and instock=1 "
                    End If
                    Dim chcmd As New MySql.Data.MySqlClient.MySqlCommand(chk, con1)
                    chcmd.Parameters.AddWithValue("@siz", rsread.GetValue(0))
                    chcmd.Parameters.AddWithValue("@quality", cmbqlty.Text)
                    chcmd.Parameters.AddWithValue("@osno", ComboBox3.Text)
                    Dim chread As MySql.Data.MySqlClient.MySqlDataReader = chcmd.ExecuteReader
                    ' ordno ends up holding column 0 of the last detail row read for the size, or
                    ' stays Nothing if there were none.
                    Dim ordno As Object = Nothing
                    While (chread.Read = True)
                        cntr = cntr + 1
                        ordno = chread.GetValue(0)
                        Dim mesur = ""
                        mesur = chread.GetValue(8)
                        mesur = Trim(mesur)
                        cAREA = 0
                        If mesur = "M" Then
                            calculateArea(chread.GetValue(4), "Meter")
                        ElseIf mesur = "F" Then
                            calculateArea(chread.GetValue(4), "Feet")
                        ElseIf mesur = "I" Then
                            calculateArea(chread.GetValue(4), "Inch")
                        ElseIf mesur = "P" Then
                            calculateArea(chread.GetValue(4), "Piece")
                        ElseIf mesur = "Y" Then
                            calculateArea(chread.GetValue(4), "Yard")
                        End If
                        area = area + cAREA
                    End While
                    ' With RadioButton17 checked, column H also gets the order number, and its
                    ' header is written on row 6.
                    If RadioButton17.Checked = True Then
                        xlsheet.Cells(6, 8) = "Order No"
                        xlsheet.Cells(i, 5) = rsread.GetValue(0)
                        xlsheet.Cells(i, 6) = cntr
                        xlsheet.Cells(i, 7) = area
                        xlsheet.Cells(i, 8) = ordno
                    Else
                        xlsheet.Cells(i, 5) = rsread.GetValue(0)
                        xlsheet.Cells(i, 6) = cntr
                        xlsheet.Cells(i, 7) = area

                    End If
                    chread.Close()
                    con1.Close()
                    k = k + cntr
                    cntr = 0
                    area = 0
                    i = i + 1
                End While
                rsread.Close()
            Next
        End If
        Finally
            ' Closes the reader and con1 only if an exception left them open. con itself is left
            ' in whatever state it was in.
            If rsread IsNot Nothing AndAlso Not rsread.IsClosed Then rsread.Close()
            If con1.State <> System.Data.ConnectionState.Closed Then con1.Close()
        End Try
        ' i already points one past the last data row, so after data ending on row 9 the total
        ' lands on row 12.
        xlsheet.Cells(i + 2, 5) = "Grand Total:"
        xlsheet.Cells(i + 2, 6) = k
        ' Makes the Excel window visible so the user sees the filled sheet.
        xlAPP.Application.Visible = True
        ''save file
        Try
        ' The name joins Label24's text with the current time, using underscores in place of
        ' slashes and colons, which file names cannot contain. The template file is left
        ' unchanged.
        xlwrkbk.SaveAs(Application.StartupPath & "\" & "Common Files\" & "XL_Report\" & Label24.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        Finally
        ' Runs even when SaveAs throws, so the COM references are released in both cases.
        releaseObject(xlAPP)
        releaseObject(xlwrkbk)
        releaseObject(xlsheet)
        End Try

    End Function

End Class
