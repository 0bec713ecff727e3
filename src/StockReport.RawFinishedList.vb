' Fills the stockreport.xls template with an in-stock listing and saves a timestamped copy. When
' CheckBox9 is ticked, finishedstock rows are written first, then finishingstock rows always
' follow on the next free row. Each row's area comes from calculateArea, whose result is read back
' through the shared cAREA field right after the call. Then a raw-stock subtotal and a grand total
' are written, the workbook is saved, and the Excel objects go to releaseObject.
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    '***report for stock****

    Function printraw_finished() As Boolean

        Dim dr1 As MySql.Data.MySqlClient.MySqlDataReader
        Dim success As Boolean
        Dim xlapp As New Microsoft.Office.Interop.Excel.Application
        Dim xlworkbook As Microsoft.Office.Interop.Excel.Workbook
        Dim xlworksheet As Microsoft.Office.Interop.Excel.Worksheet


        ' The template must sit under the program's startup folder; if it is missing, Open throws
        ' and nothing is caught here.
        xlworkbook = xlapp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\stockreport.xls")
        xlworksheet = xlworkbook.Worksheets("sheet1")


        ' Excel is shown, so the user watches the rows fill in.
        xlapp.Application.Visible = True

        ' Data starts at row 7, below the template's header area, and NumRows is the one row
        ' cursor shared by both sections.
        Dim NumRows As Integer = 7
        Dim cmd1 As MySql.Data.MySqlClient.MySqlCommand
        Dim i As Integer
        Dim Sql, sql1 As String
        Dim rawstockno As Int32 = 0
        Dim finishedstockno As Int32 = 0
        Dim finishedpies As Int32 = 0
        Dim rawpices As Int32 = 0
        Dim totalstock As Int32 = 0
        Dim s_area As Double = 0
        Dim f_area As Double = 0
        Dim total_area As Double = 0
        Dim total_warehouse As Double = 0
        Dim total_floor As Double = 0
        Dim total_store As Double = 0



        Dim j As Integer = 0
        Dim xxx As String = ""

        If (CheckBox9.Checked = True) Then

            sql1 = "select * from finishedstock where instock=1 order by quality "
            Dim cmd1_ As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(sql1, con)

            Dim dr1_ As MySql.Data.MySqlClient.MySqlDataReader
            dr1_ = cmd1_.ExecuteReader
            Try
            While dr1_.Read()

                xxx = ""

                ' These header cells are written inside the loop, so they are set only when at
                ' least one finished row exists.
                xlworksheet.Cells(1, 1) = ""
                xlworksheet.Cells(2, 1) = ""

                xlworksheet.Cells(4, 4) = "Report For Finished and Raw Stock"

                xlworksheet.Cells(NumRows, 3) = dr1_.GetValue(1)

                ' The leading apostrophe makes Excel store the value as text, so codes keep
                ' leading zeros instead of being turned into numbers.
                xlworksheet.Cells(NumRows, 4) = "'" & dr1_.GetValue(2) 'codeno
                xlworksheet.Cells(NumRows, 5) = "'" & dr1_.GetValue(3)
                xlworksheet.Cells(NumRows, 6) = dr1_.GetValue(5)
                xlworksheet.Cells(NumRows, 7) = dr1_.GetValue(4)
                ' Column 8 holds a one-letter unit code; if it matches none of the five letters,
                ' no call is made and cAREA keeps whatever value it already had.
                xxx = dr1_.GetValue(8)
                xxx = Trim(xxx)
                If xxx = "M" Then
                    calculateArea(dr1_.GetValue(4), "Meter")
                ElseIf xxx = "F" Then
                    calculateArea(dr1_.GetValue(4), "Feet")
                ElseIf xxx = "Y" Then
                    calculateArea(dr1_.GetValue(4), "Yard")
                ElseIf xxx = "I" Then
                    calculateArea(dr1_.GetValue(4), "Inch")
                ElseIf xxx = "P" Then
                    calculateArea(dr1_.GetValue(4), "Piece")
                End If

                ' calculateArea leaves its result in cAREA, so this read must come right after the
                ' call for the same row.
                xlworksheet.Cells(NumRows, 8) = cAREA

                s_area += System.Convert.ToDouble(cAREA)
                xlworksheet.Cells(NumRows, 9) = dr1_.GetValue(0)

                NumRows = NumRows + 1
                finishedstockno = finishedstockno + 1

            End While

            Finally
                dr1_.Close()
            End Try

            i = NumRows + 2

        End If
        ' This section starts at whatever row the finished section reached, so the two lists run
        ' on with no gap between them.
        Sql = "select * from finishingstock where instock=1 Order by quality "
        Dim cmd As MySql.Data.MySqlClient.MySqlCommand = New MySql.Data.MySqlClient.MySqlCommand(Sql, con)


        Try
            dr1 = cmd.ExecuteReader
            While dr1.Read()
                xxx = ""
                xlworksheet.Cells(NumRows, 3) = dr1.GetValue(1)
                xlworksheet.Cells(NumRows, 4) = "'" & dr1.GetValue(2) 'codeno
                xlworksheet.Cells(NumRows, 5) = "'" & dr1.GetValue(3)
                xlworksheet.Cells(NumRows, 6) = dr1.GetValue(5)
                xlworksheet.Cells(NumRows, 7) = dr1.GetValue(4)
                xxx = dr1.GetValue(8)
                xxx = Trim(xxx)
                If xxx = "M" Then
                    calculateArea(dr1.GetValue(4), "Meter")
                ElseIf xxx = "F" Then
                    calculateArea(dr1.GetValue(4), "Feet")
                ElseIf xxx = "Y" Then
                    calculateArea(dr1.GetValue(4), "Yard")
                ElseIf xxx = "I" Then
                    calculateArea(dr1.GetValue(4), "Inch")
                ElseIf xxx = "P" Then
                    calculateArea(dr1.GetValue(4), "Piece")
                End If

                xlworksheet.Cells(NumRows, 8) = cAREA

                f_area += System.Convert.ToDouble(cAREA)

                xlworksheet.Cells(NumRows, 9) = dr1.GetValue(0)


                NumRows = NumRows + 1
                rawpices = rawpices + 1
            End While
            dr1.Close()
            ' The subtotal goes one row below the last data row: for 10 rows from row 7, NumRows
            ' is 17 and the subtotal lands on row 18.
            xlworksheet.Cells(NumRows + 1, 3) = "Total Raw Stock"
            xlworksheet.Cells(NumRows + 1, 5) = "Pieces:"
            xlworksheet.Cells(NumRows + 1, 6) = rawpices
            xlworksheet.Cells(NumRows + 1, 7) = "Area:"
            xlworksheet.Cells(NumRows + 1, 8) = f_area
            NumRows = NumRows + 5
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A read error returns before any totals are written or the workbook is saved.
            Return False
        Finally
            If dr1 IsNot Nothing Then dr1.Close()
        End Try

        ' When CheckBox9 is unticked, the finished counters stay 0, so the grand total equals the
        ' raw subtotal.
        total_area = s_area + f_area
        totalstock = finishedstockno + rawpices

        ' After the +5 step, NumRows - 2 is three rows below the last data row: in the example
        ' above, 22 - 2 gives row 20, two rows below the subtotal.
        xlworksheet.Cells(NumRows - 2, 3) = "Total Stock"
        xlworksheet.Cells(NumRows - 2, 5) = "Pieces:"
        xlworksheet.Cells(NumRows - 2, 6) = totalstock
        xlworksheet.Cells(NumRows - 2, 7) = "Area:"
        xlworksheet.Cells(NumRows - 2, 8) = total_area


        Try
            ' Underscores in the time format keep slashes and colons out of the file name;
            ' Label29's text is used as the name prefix.
            xlworkbook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label29.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
            ' success is set only here, so a failed save returns False.
            success = True
            releaseObject(xlapp)
            releaseObject(xlworkbook)
            releaseObject(xlworksheet)

        Catch ex As Exception
            MsgBox(ex.Message)
            releaseObject(xlapp)
            releaseObject(xlworkbook)
            releaseObject(xlworksheet)
        End Try

        Return success

    End Function



End Class
