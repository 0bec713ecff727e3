' Fills the stockreport.xls template in a new Excel instance with in-stock rows from the finished,
' raw and temp stock tables, and from raw bales listed under each checked finishing type; a
' checkbox switches each section on. The sections are written down the sheet in a fixed order and
' share one row cursor, so each heading and Total row is placed relative to where the previous
' section stopped. Each data row gets its area from calculateArea through the shared cAREA field,
' and the per-section counts and areas feed a final Grand Total row. The filled workbook is shown
' to the user and saved under a timestamped name; an error reaching the outer Catch closes readers
' and connections, quits Excel and shows a message.
Imports MySql.Data.MySqlClient
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Spliced into every ORDER BY clause below, so it must hold the sort column text before print
    ''' is called.
    ''' </summary>
    Dim str As String
    Public Function print() As Boolean
        ' Row cursor shared by all sections; data starts at row 7 of the template, below the
        ' heading written in row 4.
        Dim i As Integer = 7
        Dim j As Integer

        ' Piece counters per section are k for finished, n for raw, o for temp and no1 for
        ' finishing, and they are summed for the Grand Total.
        Dim k As Integer = 0
        Dim k1 As Integer = 0

        Dim n As Integer = 0
        Dim no1 As Integer = 0

        Dim o As Integer = 0

        Dim rs, rs1, rs2 As MySqlDataReader
        Dim cmd As MySqlCommand
        Dim SQRY As String
        Dim r1 As String
        ' Area sums per section, in the same order, are cost1 for finished, cost3 for raw, COst2
        ' for temp and cost for finishing; as doubles they start at zero.
        Dim cost As Double
        Dim cost1, cost3, COst2 As Double
        Dim grandCost As Double

        Dim j2 As Integer = 0
        Dim str1 As String = ""
        Dim app As Excel.Application = Nothing
        Try
            app = New Excel.Application 'creating Excel Application
            ' The template path is relative to the application folder; if the file cannot be
            ' opened, the outer Catch quits Excel and shows the error message.
            Dim wb As Excel.Workbook = app.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\" & "stockreport.xls")
            Dim sht As Excel.Worksheet
            sht = wb.Worksheets("sheet1")

            If Me.CheckBox9.Checked = True Then
                SQRY = "select * from finishedstock where instock=1 order by " & str & " "
                cmd = New MySqlCommand(SQRY, con)
                Try
                    rs = cmd.ExecuteReader
                    While rs.Read = True
                        str1 = ""
                        sht.Cells(1, 1) = ""
                        sht.Cells(2, 1) = ""
                        ' Raw, temp and finishing headings also fall back to this cell when no
                        ' earlier section is checked.
                        sht.Cells(4, 2) = "Report For Finished  Stock"
                        sht.Cells(i, 3) = rs.GetValue(1)
                        ' The leading apostrophe makes Excel keep these two fields as typed text
                        ' rather than converting them to numbers or dates.
                        sht.Cells(i, 4) = "'" & rs.GetValue(2)
                        sht.Cells(i, 5) = "'" & rs.GetValue(3)
                        sht.Cells(i, 6) = rs.GetValue(5)
                        sht.Cells(i, 7) = rs.GetValue(4)
                        str1 = rs.GetValue(8)
                        ' Column 8 holds the unit code; trimming lets padded values such as "M "
                        ' still match the branches below.
                        str1 = Trim(str1)
                        ' cAREA is not reset in this method, so a code matching no branch writes
                        ' whatever the previous row left in cAREA. Every section handles M, F, Y,
                        ' I and P.
                        If str1 = "M" Then
                            calculateArea(rs.GetValue(4), "Meter")
                        ElseIf str1 = "F" Then
                            calculateArea(rs.GetValue(4), "Feet")
                        ElseIf str1 = "Y" Then
                            calculateArea(rs.GetValue(4), "Yard")
                        ElseIf str1 = "I" Then
                            calculateArea(rs.GetValue(4), "Inch")
                        ElseIf str1 = "P" Then
                            calculateArea(rs.GetValue(4), "Piece")
                        End If

                        sht.Cells(i, 8) = cAREA
                        ' cAREA is converted on every row, so it must be numeric text after
                        ' calculateArea; a non-numeric value throws and ends this section through
                        ' its Catch.
                        cost1 = cost1 + Convert.ToDouble(cAREA)
                        sht.Cells(i, 9) = rs.GetValue(0)
                        i = i + 1
                        k = k + 1
                    End While
                    rs.Close()
                    j = i + 2
                    ' The Total goes one row below the last data row, leaving a blank row; for
                    ' example, three rows from row 7 fill rows 7 to 9, i becomes 10 and the Total
                    ' lands on row 11.
                    sht.Cells(i + 1, 3) = "Total"
                    sht.Cells(i + 1, 5) = "Pieces:"
                    sht.Cells(i + 1, 6) = k
                    sht.Cells(i + 1, 7) = "Area:"
                    sht.Cells(i + 1, 8) = cost1
                    ' Advancing by 5 leaves room for the next heading at i - 2; continuing the
                    ' example, i becomes 15, the next heading goes to row 13 and its data starts
                    ' at row 15.
                    i = i + 5
                Catch ex As Exception
                Finally
                    ' The empty Catch absorbs any error in this section, so later sections still
                    ' run and keep the rows written before the failure; rs stays Nothing if the
                    ' query itself failed.
                    If rs IsNot Nothing Then rs.Close()
                End Try
            End If
            If Me.CheckBox10.Checked = True Then

                ' The heading position depends only on whether an earlier section was checked, not
                ' on whether it returned rows.
                If Me.CheckBox9.Checked = True Then
                    ' With finished unchecked, the raw heading goes to row 4.
                    sht.Cells(i - 2, 2) = "Report For Raw Stock"
                Else
                    sht.Cells(4, 2) = "Report For Raw Stock"
                End If
                ' Uses the same column layout and unit handling as the finished section, but reads
                ' rawstock with its own reader, counter and area sum.
                SQRY = "select * from rawstock where instock=1 order by " & str & ""
                cmd = New MySqlCommand(SQRY, con)
                Try
                    rs1 = cmd.ExecuteReader
                    While rs1.Read = True
                        str1 = ""
                        sht.Cells(i, 3) = rs1.GetValue(1)
                        sht.Cells(i, 4) = "'" & rs1.GetValue(2)
                        sht.Cells(i, 5) = "'" & rs1.GetValue(3)
                        sht.Cells(i, 6) = rs1.GetValue(5)
                        sht.Cells(i, 7) = rs1.GetValue(4)
                        str1 = rs1.GetValue(8)
                        str1 = Trim(str1)
                        If str1 = "M" Then
                            calculateArea(rs1.GetValue(4), "Meter")
                        ElseIf str1 = "F" Then
                            calculateArea(rs1.GetValue(4), "Feet")
                        ElseIf str1 = "Y" Then
                            calculateArea(rs1.GetValue(4), "Yard")
                        ElseIf str1 = "I" Then
                            calculateArea(rs1.GetValue(4), "Inch")
                        ElseIf str1 = "P" Then
                            calculateArea(rs1.GetValue(4), "Piece")
                        End If
                        sht.Cells(i, 8) = cAREA
                        cost3 = cost3 + Convert.ToDouble(cAREA)
                        sht.Cells(i, 9) = rs1.GetValue(0)

                        i = i + 1
                        n = n + 1
                    End While
                    rs1.Close()

                    sht.Cells(i + 1, 3) = "Total"
                    sht.Cells(i + 1, 5) = "Pieces:"
                    sht.Cells(i + 1, 6) = n
                    sht.Cells(i + 1, 7) = "Area:"
                    sht.Cells(i + 1, 8) = cost3
                    ' Uses the same 5-row step as the finished section, so a following heading
                    ' sits at i - 2.
                    i = i + 5
                Catch ex As Exception
                Finally
                    If rs1 IsNot Nothing Then rs1.Close()
                End Try
            End If
            If Me.CheckBox12.Checked = True Then
                ' Row 4 is used only when neither earlier section is checked.
                If Me.CheckBox9.Checked = True Or Me.CheckBox10.Checked = True Then
                    sht.Cells(i - 2, 2) = "Report For Temp Stock"
                Else
                    sht.Cells(4, 2) = "Report For Temp Stock"
                End If

                SQRY = "select * from tempstock where instock=1 order by " & str & " "
                cmd = New MySqlCommand(SQRY, con)
                ' Unlike the two sections above, this one has no inner Try, so a query or
                ' conversion error here jumps to the outer Catch and abandons the whole report.
                rs = cmd.ExecuteReader

                While rs.Read = True
                    str1 = ""
                    sht.Cells(i, 3) = rs.GetValue(1)
                    sht.Cells(i, 4) = "'" & rs.GetValue(2)
                    sht.Cells(i, 5) = "'" & rs.GetValue(3)
                    sht.Cells(i, 6) = rs.GetValue(5)
                    sht.Cells(i, 7) = rs.GetValue(4)
                    str1 = rs.GetValue(8)
                    str1 = Trim(str1)
                    If str1 = "M" Then
                        calculateArea(rs.GetValue(4), "Meter")
                    ElseIf str1 = "F" Then
                        calculateArea(rs.GetValue(4), "Feet")
                    ElseIf str1 = "Y" Then
                        calculateArea(rs.GetValue(4), "Yard")
                    ElseIf str1 = "I" Then
                        calculateArea(rs.GetValue(4), "Inch")
                    ElseIf str1 = "P" Then
                        calculateArea(rs.GetValue(4), "Piece")
                    End If
                    sht.Cells(i, 8) = cAREA
                    COst2 = COst2 + Convert.ToDouble(cAREA)
                    sht.Cells(i, 9) = rs.GetValue(0)
                    i = i + 1
                    o = o + 1
                End While
                rs.Close()


                sht.Cells(i + 1, 3) = "Total"
                sht.Cells(i + 1, 5) = "Pieces:"
                sht.Cells(i + 1, 6) = o
                sht.Cells(i + 1, 7) = "Area:"
                sht.Cells(i + 1, 8) = COst2
                ' Only this section steps by 4, so a following heading or the Grand Total at i - 2
                ' lands directly below this Total instead of after a blank row.
                i = i + 4

            End If


            If Me.CheckBox11.Checked = True Then
                Dim a As Integer = 0
                Dim z As System.Windows.Forms.ListBox.SelectedIndexCollection = Me.CheckedListBox1.SelectedIndices
                ' Iterates checked items, not selected ones; each checked finishing type gets its
                ' own heading, rows and Total.
                For x As Integer = 0 To CheckedListBox1.CheckedItems.Count - 1
                    ' x > 0 sends every type after the first to i - 2, because the previous type
                    ' has already advanced i.
                    If Me.CheckBox9.Checked = True Or Me.CheckBox10.Checked = True Or Me.CheckBox12.Checked = True Or x > 0 Then
                        sht.Cells(i - 2, 2) = "Report For Finishing Process By    " & CheckedListBox1.CheckedItems(x)
                    Else
                        sht.Cells(4, 2) = "Report For Finishing Process By    " & CheckedListBox1.CheckedItems(x)
                    End If
                    ' These snapshots of the running totals let this type's Total be found by
                    ' subtraction; for example, if no1 is 4 before this type and 7 after it, its
                    ' Pieces shows 3.
                    Dim no1Start As Integer = no1
                    Dim costStart As Double = cost
                    ' con2 is opened once per type and closed after its Total; if it is already
                    ' open, Open throws and the outer Catch ends the report.
                    con2.Open()
                    Dim v, r As String
                    v = CheckedListBox1.CheckedItems(x)
                    SQRY = "select tablename from finishingtype where finishingname= @finishingname "
                    cmd = New MySqlCommand(SQRY, con2)
                    cmd.Parameters.AddWithValue("@finishingname", v)
                    ' ExecuteScalar returns the table name suffix for this finishing type, and the
                    ' bale query is built as "Finishing" followed by that suffix.
                    r1 = cmd.ExecuteScalar
                    r = "select baleno from Finishing" & r1 & " where instock=1 "
                    cmd = New MySqlCommand(r, con2)
                    rs = cmd.ExecuteReader
                    While rs.Read = True
                        ' A second connection is needed because the bale reader keeps con2 busy,
                        ' and a MySqlConnection allows only one open reader at a time; con1 is
                        ' opened and closed once per bale.
                        con1.Open()


                        SQRY = "select * from rawstock where baleno=@baleno order by " & str & " "
                        cmd = New MySqlCommand(SQRY, con1)
                        cmd.Parameters.AddWithValue("@baleno", rs.GetValue(0))
                        rs2 = cmd.ExecuteReader
                        ' A bale number can match several rawstock rows, and each one is written
                        ' and counted.
                        While rs2.Read = True
                            str1 = ""
                            sht.Cells(i, 3) = rs2.GetValue(1)
                            sht.Cells(i, 4) = "'" & rs2.GetValue(2)
                            sht.Cells(i, 5) = "'" & rs2.GetValue(3)
                            sht.Cells(i, 6) = rs2.GetValue(5)
                            sht.Cells(i, 7) = rs2.GetValue(4)
                            str1 = rs2.GetValue(8)

                            str1 = Trim(str1)
                            If str1 = "M" Then
                                calculateArea(rs2.GetValue(4), "Meter")
                            ElseIf str1 = "F" Then
                                calculateArea(rs2.GetValue(4), "Feet")
                            ElseIf str1 = "Y" Then
                                calculateArea(rs2.GetValue(4), "Yard")
                            ElseIf str1 = "I" Then
                                calculateArea(rs2.GetValue(4), "Inch")
                            ElseIf str1 = "P" Then
                                calculateArea(rs2.GetValue(4), "Piece")
                            End If
                            sht.Cells(i, 8) = cAREA
                            cost = cost + Convert.ToDouble(cAREA)
                            sht.Cells(i, 9) = rs2.GetValue(0)

                            i = i + 1
                            no1 = no1 + 1
                        End While
                        rs2.Close()
                        con1.Close()
                    End While

                    ' no1 and cost run across all finishing types for the grand total, so each
                    ' type's Total subtracts the values that type started from.
                    sht.Cells(i + 1, 3) = "Total"

                    sht.Cells(i + 1, 5) = "Pieces:"
                    sht.Cells(i + 1, 6) = no1 - no1Start
                    sht.Cells(i + 1, 7) = "Area:"
                    sht.Cells(i + 1, 8) = cost - costStart
                    i = i + 5
                    ' Closing the bale reader before con2 frees that connection for the next
                    ' type's lookup.
                    rs.Close()
                    con2.Close()

                Next
            End If
            ' The grand sums include only the sections that ran; unchecked sections leave their
            ' counters and sums at zero.
            grandCost = cost1 + cost3 + COst2 + cost

            j2 = k + n + o + no1

            ' Placed at i - 2, where another heading would go: two rows below the last Total after
            ' a 5-row step, or right beneath it after the temp section.
            sht.Cells(i - 2, 3) = "Grand Total"
            sht.Cells(i - 2, 5) = "Pieces:"
            sht.Cells(i - 2, 6) = j2
            sht.Cells(i - 2, 7) = "Area:"
            sht.Cells(i - 2, 8) = grandCost


            ' Excel is shown before saving.
            app.Application.Visible = True
            Try
                ' The file name joins Label29's text with the current time formatted as
                ' day_month_year hour_minute_second, without zero padding.
                wb.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Label29.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
            Catch ex As Exception
            Finally
                ' Only the COM references are released; Excel is not quit here, so the visible
                ' workbook stays open for the user.
                releaseObject(app) 'releasing the excel object
                releaseObject(wb) 'releasing the workbook object
                releaseObject(sht) 'releasing the sheeet object
            End Try
        Catch ex As Exception
            ' Handles failures outside the per-section Try blocks; rs may have been set by the
            ' temp or finishing section.
            If rs IsNot Nothing Then rs.Close()
            If rs2 IsNot Nothing Then rs2.Close()
            con1.Close()
            con2.Close()
            If app IsNot Nothing Then
                ' DisplayAlerts is turned off so Quit does not prompt to save the partly filled
                ' workbook.
                app.DisplayAlerts = False
                app.Quit()
                releaseObject(app)
            End If
            ' The same message is shown for any failure that reaches this Catch, whatever its
            ' cause.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        End Try
    End Function
End Class
