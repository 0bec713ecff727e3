' Builds Excel stock summaries of the in-stock rows in the finishedstock table, grouped by design
' or by colour, and fills two filter combo boxes from the same table. Each report opens a template
' workbook and writes one row per group starting at row 7: the name goes in column 5, the piece
' count in 6, the summed area in 7 and an optional order number in 8. It then puts a grand total
' two rows below the last group, makes Excel visible and saves a timestamped copy. Each row's area
' comes from calculateArea and is read back from cAREA, so the call and the read must stay paired.
' The shared connection con must already be open, since no method here opens it.
Imports Excel = Microsoft.Office.Interop.Excel
Imports MySql.Data.MySqlClient

Partial Public Class StockReport
    Inherits System.Windows.Forms.Form

    Friend WithEvents RadioButton6 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton8 As System.Windows.Forms.RadioButton
    Friend WithEvents Label14 As System.Windows.Forms.Label

    Public Function printDesign() As Boolean
        Dim rr As String
        ' colno is the sheet row, not a column: groups start at row 7, under the headers in row 6,
        ' and it moves down one per group.
        Dim colno As Integer = 7
        Dim st_totalArea As Double = 0
        Dim st_tpcs As Integer = 0

        Dim xlt As New Excel.Application
        Dim xlw As Excel.Workbook = xlt.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\design.xls")
        Dim xls As Excel.Worksheet = xlw.Worksheets("sheet1")

        ' Clears the first two cells of column 1 in the template before any data is written.
        xls.Cells(1, 1) = ""
        xls.Cells(2, 1) = ""

        ' RadioButton8 lists every in-stock design and RadioButton6 only the designs in ListBox3.
        ' With neither checked, no group rows are written and a grand total of zeros lands in row
        ' 9.
        If Me.RadioButton8.Checked = True Then
            ' Any failure here ends the listing: the error is shown and the partial sheet is
            ' closed unsaved.
            Dim drd As MySqlDataReader = Nothing
            Try
                ' CheckBox19 limits both the design list and each design's detail rows to the
                ' order number in ComboBox5.
                If Me.CheckBox19.Checked = True Then
                    rr = "select distinct(design) from finishedstock where instock=1 and osno=@osno"
                Else
                    rr = "select distinct(design) from finishedstock where instock=1 "
                End If
                Dim cmmd As New MySqlCommand(rr, con)
                ' @osno is bound on both branches, but the query text names it only when
                ' CheckBox19 is ticked.
                cmmd.Parameters.AddWithValue("@osno", Me.ComboBox5.Text)
                drd = cmmd.ExecuteReader

                While drd.Read
                    ' The detail query runs on con1 because drd still holds con busy, and a MySQL
                    ' connection serves one open reader at a time. con1 is opened and closed once
                    ' per design.
                    con1.Open()
                    If Me.CheckBox19.Checked = True Then
                        rr = "select * from finishedstock where design=@design and instock=1 and osno=@osno"
                    Else
                        rr = "select * from finishedstock where design=@design and instock=1 "
                    End If
                    Dim cmmd1 As New MySqlCommand(rr, con1)
                    cmmd1.Parameters.AddWithValue("@design", drd.GetValue(0))
                    cmmd1.Parameters.AddWithValue("@osno", Me.ComboBox5.Text)
                    Dim drd1 As MySqlDataReader = cmmd1.ExecuteReader
                    Dim st_pcs As Integer = 0
                    Dim st_area As Double = 0
                    While (drd1.Read)
                        st_pcs += 1

                        ' Column 8 holds a unit code that picks the unit passed to calculateArea
                        ' with column 4. F and Y both count as yards. Any other code adds zero
                        ' area, but the piece is still counted.
                        If Trim(drd1.GetValue(8)) = "M" Then
                            calculateArea(drd1.GetValue(4), "Meter")
                        ElseIf Trim(drd1.GetValue(8)) = "F" Then
                            calculateArea(drd1.GetValue(4), "Yard")
                        ElseIf Trim(drd1.GetValue(8)) = "Y" Then
                            calculateArea(drd1.GetValue(4), "Yard")
                        ElseIf Trim(drd1.GetValue(8)) = "I" Then
                            calculateArea(drd1.GetValue(4), "Inch")
                        ElseIf Trim(drd1.GetValue(8)) = "P" Then
                            calculateArea(drd1.GetValue(4), "Piece")
                        Else
                            cAREA = 0
                        End If

                        ' cAREA is read right after the call, so the amount added is whatever
                        ' calculateArea left there for this row.
                        st_area += CDbl(cAREA)
                    End While


                    If Me.CheckBox19.Checked = True Then

                        xls.Cells(6, 8) = "Order No"


                        ' The leading apostrophe makes Excel store the design as text, so
                        ' numeric-looking codes keep their leading zeros.
                        xls.Cells(colno, 5) = "'" & drd.GetValue(0)
                        xls.Cells(colno, 6) = st_pcs
                        xls.Cells(colno, 7) = st_area
                        xls.Cells(colno, 8) = drd1.GetValue(0)
                    Else

                        xls.Cells(colno, 5) = "'" & drd.GetValue(0)
                        xls.Cells(colno, 6) = st_pcs
                        xls.Cells(colno, 7) = st_area

                    End If
                    drd1.Close()
                    con1.Close()

                    st_totalArea += st_area
                    st_tpcs += st_pcs

                    st_pcs = 0
                    st_area = 0

                    ' Worked example: three designs fill rows 7, 8 and 9 and leave colno at 10, so
                    ' "Grand Total:" lands in row 12 with rows 10 and 11 blank.
                    colno = colno + 1
                End While
                drd.Close()
            Catch ex As Exception
                ' drd can still be Nothing if the failure came before ExecuteReader returned. con1
                ' is closed in case the failure hit while a design's details were open.
                If drd IsNot Nothing Then drd.Close()
                con1.Close()
                xlw.Close(False)
                xlt.Quit()
                MsgBox(ex.Message, vbCritical, "Report Error")
                Return False
            End Try

        ElseIf RadioButton6.Checked = True Then
            ' One distinct-design query runs per ListBox3 entry. An entry with no in-stock rows,
            ' or none on the chosen order, writes no sheet row, and an entry listed twice writes
            ' two rows.
            For i As Integer = 0 To ListBox3.Items.Count - 1
                If Me.CheckBox19.Checked = True Then
                    rr = "select distinct(design) from finishedstock where instock=1 and design= @design and osno=@osno"
                Else
                    rr = "select distinct(design) from finishedstock where instock=1 and design= @design"
                End If
                Dim cmmd As New MySqlCommand(rr, con)
                cmmd.Parameters.AddWithValue("@design", CStr(ListBox3.Items(i)))
                cmmd.Parameters.AddWithValue("@osno", Me.ComboBox5.Text)
                ' This reader holds con while the nested detail query runs on con1, the same
                ' arrangement as the RadioButton8 branch.
                Dim drd As MySqlDataReader = cmmd.ExecuteReader
                While drd.Read
                    con1.Open()
                    If Me.CheckBox19.Checked = True Then
                        rr = "select * from finishedstock where design=@design and instock=1 and osno=@osno"
                    Else
                        rr = "select * from finishedstock where design=@design and instock=1 "
                    End If

                    Dim cmmd1 As New MySqlCommand(rr, con1)
                    cmmd1.Parameters.AddWithValue("@design", drd.GetValue(0))
                    cmmd1.Parameters.AddWithValue("@osno", Me.ComboBox5.Text)
                    Dim drd1 As MySqlDataReader = cmmd1.ExecuteReader
                    Dim st_pcs As Integer = 0
                    Dim st_area As Double = 0
                    While (drd1.Read)
                        st_pcs += 1

                        If Trim(drd1.GetValue(8)) = "M" Then
                            calculateArea(drd1.GetValue(4), "Meter")
                        ElseIf Trim(drd1.GetValue(8)) = "F" Then
                            calculateArea(drd1.GetValue(4), "Yard")
                        ElseIf Trim(drd1.GetValue(8)) = "Y" Then
                            calculateArea(drd1.GetValue(4), "Yard")
                        ElseIf Trim(drd1.GetValue(8)) = "I" Then
                            calculateArea(drd1.GetValue(4), "Inch")
                        ElseIf Trim(drd1.GetValue(8)) = "P" Then
                            calculateArea(drd1.GetValue(4), "Piece")
                        Else
                            cAREA = 0
                        End If

                        st_area += CDbl(cAREA)
                    End While


                    If Me.CheckBox19.Checked = True Then

                        xls.Cells(6, 8) = "Order No"


                        xls.Cells(colno, 5) = "'" & drd.GetValue(0)
                        xls.Cells(colno, 6) = st_pcs
                        xls.Cells(colno, 7) = st_area
                        xls.Cells(colno, 8) = drd1.GetValue(0)
                    Else

                        xls.Cells(colno, 5) = "'" & drd.GetValue(0)
                        xls.Cells(colno, 6) = st_pcs
                        xls.Cells(colno, 7) = st_area

                    End If
                    drd1.Close()
                    con1.Close()

                    st_totalArea += st_area
                    st_tpcs += st_pcs

                    st_pcs = 0
                    st_area = 0


                    colno = colno + 1

                End While
                drd.Close()
            Next
        End If

        ' The totals are the sums of the per-group counts and areas written above.
        xls.Cells(colno + 2, 5) = "Grand Total:"
        xls.Cells(colno + 2, 6) = st_tpcs
        xls.Cells(colno + 2, 7) = st_totalArea

        ' Excel is shown before saving, so the filled sheet stays on screen even if SaveAs fails.
        xlt.Application.Visible = True


        Try
            ' The file name is Label14's text followed by the current day_month_year
            ' hour_minute_second, with no zero padding.
            xlw.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Me.Label14.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception
            ' A failed save only shows a message, and the sheet stays open in Excel.
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        Finally
            ' The Finally hands all three Excel objects to releaseObject whether or not the save
            ' worked.
            releaseObject(xlt)
            releaseObject(xlw)
            releaseObject(xls)
        End Try

    End Function
    ''' <summary>
    ''' Refills ComboBox3 with each distinct order number and cmbqlty with each distinct quality,
    ''' adding every value to its autocomplete list too. The two readers on con run one after the
    ''' other, and the first is closed before the second opens.
    ''' </summary>
    Public Function lodosno()
        Me.ComboBox3.Items.Clear()

        Dim rr = "select distinct(osno) from finishedstock order by osno"
        Dim cmmd As New MySqlCommand(rr, con)
        Dim drd As MySqlDataReader = cmmd.ExecuteReader
        ' ExecuteReader sits outside the Try, so a failing query ends the method. A failure while
        ' reading, such as GetString on a NULL, closes the reader and keeps the items added so
        ' far.
        Try

            While (drd.Read = True)
                Me.ComboBox3.Items.Add(drd.GetString(0))
                Me.ComboBox3.AutoCompleteCustomSource.Add(drd.GetString(0))
            End While
            drd.Close()
        Catch ex As Exception
            drd.Close()
        End Try

        'quality setting(in)......



        Me.cmbqlty.Items.Clear()
        ' The same pattern repeats for quality values, and a failure in the first block does not
        ' stop this one.
        Dim strr As String = "select distinct(quality) from finishedstock order by quality"
        Dim cmmddt As New MySqlCommand(strr, con)
        Dim drdqata As MySqlDataReader = cmmddt.ExecuteReader
        Try
            While (drdqata.Read = True)
                Me.cmbqlty.Items.Add(drdqata.GetString(0))
                Me.cmbqlty.AutoCompleteCustomSource.Add(drdqata.GetString(0))
            End While
            drdqata.Close()
        Catch ex As Exception
            drdqata.Close()
        End Try

        'quality setting(out)......

    End Function
    'Colour twin of printDesign: one row a colour from row 7 in columns 5 to 8, then the grand total
    Public Function printColor() As Boolean
        Dim colno As Integer = 7
        Dim st_totalArea As Double = 0
        Dim st_tpcs As Integer = 0
        Dim colors As New List(Of String)
        Dim xlt As New Excel.Application
        Dim xlw As Excel.Workbook = xlt.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\color.xls")
        Dim xls As Excel.Worksheet = xlw.Worksheets("sheet1")

        ' RadioButton9 takes the colours from ListBox5 in list order; otherwise every in-stock
        ' colour is used, sorted. The list is built and its reader closed first, so each colour's
        ' detail query can reuse con without a second connection.
        If RadioButton9.Checked = True Then
            For Each c In ListBox5.Items
                colors.Add(CStr(c))
            Next
        Else
            Dim cmmd As New MySqlCommand("select distinct(color) from finishedstock where instock=1 order by color", con)
            Dim drd As MySqlDataReader = cmmd.ExecuteReader
            While drd.Read
                colors.Add(drd.GetValue(0).ToString)
            End While
            drd.Close()
        End If
        ' The order-number header is written once, before the loop.
        If CheckBox29.Checked = True Then xls.Cells(6, 8) = "Order No"
        For Each clr As String In colors
            Dim rr As String = "select * from finishedstock where color=@color and instock=1"
            ' CheckBox29 appends the order filter, and its value comes from ComboBox4.
            If CheckBox29.Checked = True Then rr = rr & " and osno=@osno"
            Dim cmmd1 As New MySqlCommand(rr, con)
            cmmd1.Parameters.AddWithValue("@color", clr)
            cmmd1.Parameters.AddWithValue("@osno", Me.ComboBox4.Text)
            Dim drd1 As MySqlDataReader = cmmd1.ExecuteReader
            Dim st_pcs As Integer = 0
            Dim st_area As Double = 0
            While drd1.Read
                st_pcs += 1
                ' Unit codes map to units as in printDesign, with F and Y handled in one branch.
                If Trim(drd1.GetValue(8)) = "M" Then
                    calculateArea(drd1.GetValue(4), "Meter")
                ElseIf Trim(drd1.GetValue(8)) = "F" Or Trim(drd1.GetValue(8)) = "Y" Then
                    calculateArea(drd1.GetValue(4), "Yard")
                ElseIf Trim(drd1.GetValue(8)) = "I" Then
                    calculateArea(drd1.GetValue(4), "Inch")
                ElseIf Trim(drd1.GetValue(8)) = "P" Then
                    calculateArea(drd1.GetValue(4), "Piece")
                Else
                    cAREA = 0
                End If
                st_area += CDbl(cAREA)
            End While
            drd1.Close()
            ' Colours with no matching in-stock rows are skipped, so rows stay contiguous. If
            ' nothing matches at all, the grand total lands in row 9.
            If st_pcs > 0 Then
                xls.Cells(colno, 5) = "'" & clr
                xls.Cells(colno, 6) = st_pcs
                xls.Cells(colno, 7) = st_area
                ' Every row was filtered by the same order number, so column 8 repeats the
                ' ComboBox4 text.
                If CheckBox29.Checked = True Then xls.Cells(colno, 8) = Me.ComboBox4.Text
                st_totalArea += st_area
                st_tpcs += st_pcs
                colno = colno + 1
            End If
        Next
        xls.Cells(colno + 2, 5) = "Grand Total:"
        xls.Cells(colno + 2, 6) = st_tpcs
        xls.Cells(colno + 2, 7) = st_totalArea
        xlt.Application.Visible = True
        Try
            ' The saved name uses Label19's text with the same timestamp pattern as printDesign.
            xlw.SaveAs(Application.StartupPath & "\Common Files\XL_Report\" & Me.Label19.Text & "_" & Format(Date.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception
            MsgBox("Error in Retriving data/Please Select Record in Text Field", MsgBoxStyle.Information, "Error")
        Finally
            releaseObject(xlt)
            releaseObject(xlw)
            releaseObject(xls)
        End Try
    End Function
End Class
