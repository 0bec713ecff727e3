' Builds a contractor tally in Excel from a template workbook, for the contractor id in
' ComboBox1.Text. It fills several sections one below another: orders issued, carpets received
' with rates and penalties, materials issued beside a required, issued, returned and balance
' table, materials returned, and payments. In every section, rows are read from MySQL by that id
' and kept only when both TORVAVIK.CheckGreaterMonth tests against Datfrom and Datto pass. A
' reader left open on con is walked row by row while the lookups for each row run on con1, con2 or
' con3, and each of those is opened and closed around its own query. Areas come from CalculateArea
' and are read back from cAREA, so that call must come before every read of cAREA. The workbook is
' saved under a name built from the selected slip and the current time.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports System.Text
Imports Num2Alpha
Imports System.Data.SqlClient
Imports Microsoft.ReportViewer.WinForms
Imports Microsoft.Office.Interop
Imports System.Runtime.InteropServices.Marshal
Imports PrinterPaperSizes
Imports TORVAVIK.GenReportClass

Partial Public Class Order_Tally
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Inputs are read straight from the form: the contractor id from ComboBox1.Text, the date
    ''' range from Datfrom and Datto, and the selected rows of lv. CheckBox1 hides the orders-issued
    ''' and payment sections. CheckBox3 adds issued materials that have no requirement line.
    ''' RadioButton1 bases the requirement on issued orders instead of received carpets, and
    ''' RadioButton4 picks the material table used for issued weights.
    ''' </summary>
    Public Function ShowReport_byId() As Boolean

        'Shows Report By Slip no and POrderno
        Dim vAppExcel As New Excel.Application
        ' The template ot.xls is opened from the Common Files folder under the startup path.
        ' Because the result is saved under a new name, the template file itself keeps its
        ' content.
        Dim vWorkBook As Excel.Workbook = vAppExcel.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\ot.xls")
        Dim vWorkSheet As Excel.Worksheet = vWorkBook.Worksheets.Item("sheet1")

        Dim cmdselect As MySqlCommand
        Dim cmdslip As MySqlCommand
        Dim cmdr As MySqlCommand
        Dim sldr As MySqlDataReader
        Dim srdr As MySqlDataReader
        Dim osdr As MySqlDataReader
        Dim dr As MySqlDataReader
        Dim drr As MySqlDataReader
        Dim drr1 As MySqlDataReader
        Dim isudr As MySqlDataReader
        Dim qrry As String
        Dim qry3 As String
        Dim qry4 As String
        Dim p As String
        Dim q As String
        Dim wfin As String
        Dim osno As String
        Dim quant As Decimal
        Dim issuedqty As Integer
        Dim totqty As Integer
        Dim totpcs As Integer
        Dim totarea As Decimal
        Dim totwt As Decimal
        Dim wtt As Decimal
        ' Running sum of rate times area over received rows. It feeds the Amount total and later
        ' the average rate and balance in the payment section.
        Dim totalamnt As Decimal
        ' Running sum of the received penalty column. It is reported as Penalty and subtracted in
        ' the payment balance.
        Dim totalothercost As Decimal
        ' Total received area over all received rows in the date range, including rows whose
        ' quality, design and colour lookup failed.
        Dim areacostT2 As Decimal
        Dim allotedd As Decimal
        Dim qntyy2 As Decimal
        ' roww1 is the next free row for the left-hand sections; roww2 is the next free row for
        ' the right-hand material table, which sits beside the issued-materials list.
        Dim roww1 As Integer
        Dim roww2 As Integer
        ' oct counts keys added to the received key lists, so zero means the lists are still
        ' empty; ooct holds the index of the key matched for the current received row.
        Dim oct As Integer
        Dim ooct As Integer
        Dim cpresent As Boolean
        ' pctotqnty holds the payment header row, so penalty, paid and balance can be written
        ' beside it once the payment total is known.
        Dim pctotqnty As Integer
        Dim bn As Integer
        Dim op As Integer
        'lists of the received carpets
        Dim columm As List(Of String)
        Dim matpresent As List(Of String)
        Dim colorpresent As List(Of String)
        Dim areacost As List(Of Decimal)
        'lists of the issued orders and their materials
        Dim designs As List(Of String)
        Dim qualities As List(Of String)
        Dim colors As List(Of String)
        Dim areas As List(Of Decimal)
        Dim mat As List(Of String)
        Dim mat2 As List(Of String)
        ' intq holds, for each material row fetched, the per-area quantity multiplied by the area
        ' of its key; it stays aligned index by index with mat and mat2.
        Dim intq As List(Of Decimal)
        Dim mat1 As List(Of String)
        Dim mat22 As List(Of String)
        ' reqqty is reused. It first holds summed area per distinct order key, and is then cleared
        ' to hold summed required kilograms per distinct material and submaterial pair.
        Dim reqqty As List(Of Decimal)
        Dim totreq As Decimal
        Dim totissu As Decimal
        Dim issuedwt As Decimal
        Dim totret As Decimal
        ' Kilogram buckets for the summary block, filled only when RadioButton1 is not checked.
        Dim cottonqn As Decimal
        Dim woolqn As Decimal
        Dim silkqn As Decimal

        ' Excel is shown before any cells are filled, so the user sees the sheet as it is written.
        vAppExcel.Application.Visible = True
        ' The company name and address go into the first two rows of column 1, above the
        ' template's own header.
        vWorkSheet.Cells(1, 1) = TORVAVIK.CompanyNam
        vWorkSheet.Cells(2, 1) = TORVAVIK.CompanyAddress1
        ' After the loop, slip holds the second column of the last selected item; it is used only
        ' in the saved file name. With nothing selected, slip keeps whatever value it had before.
        indexes = lv.SelectedIndices
        For Each index In indexes
            slip = lv.Items(index).SubItems(1).Text
        Next
        cmdselect = New MySqlCommand
        totqty = 0
        totpcs = 0
        oct = 0
        ' Header cells with the chosen date range, and the print date as day/month/year.
        vWorkSheet.Cells(6, 8) = "From " & Datfrom.Text & " To " & Datto.Text
        vWorkSheet.Cells(7, 7) = "Print Date " & Format(Now, "dd/MM/yyyy")

        vWorkSheet.Cells(7, 2) = ComboBox1.Text

        quant = 0
        totwt = 0
        totarea = 0
        wfin = Nothing

        ' Content starts at row 9; every later row position is derived from this counter.
        roww1 = 9
        ' The orders-issued block is written only when CheckBox1 is clear; the payment block
        ' further down uses the same test.
        If Not CheckBox1.Checked Then
            vWorkSheet.Cells(roww1, 1) = "Order Issued__________________________________________________________________________________________________________"
            roww1 = roww1 + 1
            vWorkSheet.Cells(roww1, 2) = "C.No"
            vWorkSheet.Cells(roww1, 3) = "Slip No"
            vWorkSheet.Cells(roww1, 4) = "Quality"
            vWorkSheet.Cells(roww1, 5) = "Design"
            vWorkSheet.Cells(roww1, 6) = "Color"
            vWorkSheet.Cells(roww1, 7) = "Size"
            vWorkSheet.Cells(roww1, 8) = "Quantity"
            vWorkSheet.Cells(roww1, 9) = "Area"
            vWorkSheet.Cells(roww1, 10) = "Weight"
            roww1 = roww1 + 1

            qrry = "select * from issueorder where id=@id order by slipno"

            ' query to show the issued orders
            cmdselect = New MySqlCommand(qrry, con)
            ' The contractor id is bound as a parameter, so the combo box text is never spliced
            ' into the SQL.
            cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)
            sldr = cmdselect.ExecuteReader

            While sldr.Read = True
                ' A row is kept when its date (column 2) falls between Datfrom and Datto according
                ' to the two CheckGreaterMonth calls. And evaluates both calls even when the first
                ' is False.
                If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, sldr.GetString(2)) And TORVAVIK.CheckGreaterMonth(sldr.GetString(2), Datto.Text)) Then
                    ' The slip column is converted implicitly from its string; a value that is not
                    ' numeric throws here, and nothing in this method catches it.
                    issuedqty = sldr.GetString(5)
                    ' ordno (column 1) and wfin (column 4) become the osno and tno keys of the
                    ' sheetdetails lookup below.
                    ordno = sldr.GetString(1)
                    wfin = sldr.GetString(4)
                    quant = 1

                    idn = sldr.GetString(0)
                    Dim cn As String = sldr.GetString(8)
                    ' A null unit code makes GetString throw, and the row then gets no unit and a
                    ' zero area.
                    Try
                        p = sldr.GetString(6)
                    Catch ex As Exception
                        p = Nothing
                        cAREA = 0
                    End Try
                    ' con1 carries the inner query because con still has sldr open, and one
                    ' connection can serve only one open reader. It must be closed before the next
                    ' row, or the next Open throws.
                    con1.Open()
                    'Code to fetch other details
                    qrry = "select * from sheetdetails where osno=@osno and tno=@tno"
                    cmdselect = New MySqlCommand(qrry, con1)
                    cmdselect.Parameters.AddWithValue("@osno", ordno)
                    cmdselect.Parameters.AddWithValue("@tno", wfin)
                    srdr = cmdselect.ExecuteReader
                    ' With no sheetdetails row, quality, design and colour are left blank and the
                    ' material lookup finds no weight, but area and quantity are still counted.
                    Dim hasSheet As Boolean = srdr.Read()

                    ' An exception anywhere in this block is swallowed. The row may then be partly
                    ' written, but the row counter below still advances.
                    Try
                        vWorkSheet.Cells(roww1, 2) = cn 'os.tno
                        vWorkSheet.Cells(roww1, 3) = sldr.GetString(5) 'slip
                        If hasSheet Then
                            ' The leading apostrophe makes Excel keep the quality as text, so
                            ' values that look numeric keep their exact form.
                            vWorkSheet.Cells(roww1, 4) = "'" & srdr.GetString(14) 'quality
                            vWorkSheet.Cells(roww1, 5) = srdr.GetString(2) 'designn
                            vWorkSheet.Cells(roww1, 6) = srdr.GetString(4) 'color
                        End If
                        vWorkSheet.Cells(roww1, 7) = sldr.GetString(10) 'size

                        vWorkSheet.Cells(roww1, 8) = sldr.GetString(3) 'q
                        If p = "M" Then
                            CalculateArea(sldr.GetString(10), "Meter") 'convert to m2
                        ElseIf p = "F" Then
                            CalculateArea(sldr.GetString(10), "Feet")
                        ElseIf p = "Y" Then
                            CalculateArea(sldr.GetString(10), "Yard")
                        ElseIf p = "I" Then
                            CalculateArea(sldr.GetString(10), "Inch")
                        ElseIf p = "P" Then
                            CalculateArea(sldr.GetString(10), "Piece")
                        End If
                        ' area
                        vWorkSheet.Cells(roww1, 9) = CDbl(cAREA) * sldr.GetString(3)
                        totarea = totarea + (CDbl(cAREA) * sldr.GetString(3))
                        totqty = totqty + sldr.GetString(3)

                        ' con2 is used because con1 still holds srdr open for this row.
                        con2.Open()
                        Dim qntyr As Decimal = 0

                        Try
                            Dim q1 As String
                            ' RadioButton4 chooses between the materialsetting and
                            ' materialsetting2 tables for the per-area material quantity.
                            If RadioButton4.Checked Then
                                q1 = "select quantity from materialsetting where quality=@quality and design=@design and color=@color"
                            Else
                                q1 = "select quantity from materialsetting2 where quality=@quality and design=@design and color=@color"
                            End If

                            cmdslip = New MySqlCommand(q1, con2)
                            ' The key is quality from column 14, design from column 2 and colour
                            ' from column 1 of sheetdetails. When hasSheet is False these reads
                            ' throw, the catch below closes con2, and qntyr stays 0.
                            cmdslip.Parameters.AddWithValue("@quality", srdr.GetString(14))
                            cmdslip.Parameters.AddWithValue("@design", srdr.GetString(2))
                            cmdslip.Parameters.AddWithValue("@color", srdr.GetString(1))
                            dr = cmdslip.ExecuteReader
                            ' Every matching setting row is added, so the weight covers all
                            ' materials of the key. For example, rows of 0.4 and 0.6 give 1.0 per
                            ' unit area.
                            While dr.Read = True
                                qntyr = qntyr + dr.GetString(0)
                            End While
                            dr.Close()
                            con2.Close()
                        Catch ex As Exception
                            con2.Close()
                        End Try
                        ' Weight is per-area quantity times area times pieces. For example, 1.0 ×
                        ' 6 × 3 gives 18, and totwt grows by the same 18.
                        vWorkSheet.Cells(roww1, 10) = qntyr * cAREA * sldr.GetString(3) 'weight*area*matno

                        totwt = totwt + ((qntyr * cAREA) * sldr.GetString(3))

                    Catch ex As Exception

                    End Try
                    ' The reader is closed before con1, so con1 can be reopened cleanly on the
                    ' next issued row.
                    srdr.Close()
                    roww1 = roww1 + 1
                    con1.Close()

                End If
            End While
            ' sldr must be closed here, because the received query below runs on the same
            ' connection con.
            sldr.Close()

            ' A dashed separator, then the totals row for quantity, area and weight of the issued
            ' orders.
            vWorkSheet.Cells(roww1, 8) = "--------------"
            vWorkSheet.Cells(roww1, 9) = "--------------"
            vWorkSheet.Cells(roww1, 10) = "--------------"
            roww1 = roww1 + 1
            vWorkSheet.Cells(roww1, 7) = "Total"
            vWorkSheet.Cells(roww1, 8) = totqty
            vWorkSheet.Cells(roww1, 9) = totarea
            vWorkSheet.Cells(roww1, 10) = totwt
            roww1 = roww1 + 1

        End If
        ''''''''''''''''''''''''''''''''''''''''''recieved
        matpresent = New List(Of String)
        columm = New List(Of String)
        areacost = New List(Of Decimal)
        vWorkSheet.Cells(roww1, 1) = "Recieved Details________________________________________________________________________________________________________"
        roww1 = roww1 + 2
        vWorkSheet.Cells(roww1, 1) = "Date"
        vWorkSheet.Cells(roww1, 2) = "Ch.No/C.No"
        vWorkSheet.Cells(roww1, 3) = "Quality"
        vWorkSheet.Cells(roww1, 4) = "Design"
        vWorkSheet.Cells(roww1, 5) = "Color"
        vWorkSheet.Cells(roww1, 6) = "Size"
        vWorkSheet.Cells(roww1, 7) = "Pcs."
        vWorkSheet.Cells(roww1, 8) = "Weight"
        vWorkSheet.Cells(roww1, 9) = "Area"
        vWorkSheet.Cells(roww1, 10) = "Rate"
        vWorkSheet.Cells(roww1, 11) = "Amount"
        vWorkSheet.Cells(roww1, 12) = "Penalty"

        ' totwt is reused here as a penalty sum, and wtt sums received weight. cpresent and ooct
        ' start fresh for the key search.
        totwt = 0
        wtt = 0
        totalamnt = 0
        totalothercost = 0
        q = ""
        cpresent = False
        ooct = 0
        colorpresent = New List(Of String)
        ' Received rows for this contractor are taken in receive-date order, so the sheet lists
        ' them chronologically.
        qry3 = "select * from recieved where  id=@id order by recdate"
        cmdselect = New MySqlCommand(qry3, con)
        cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)
        dr = cmdselect.ExecuteReader
        roww1 = roww1 + 1
        areacostT2 = 0
        ' The Try/Finally has no Catch. An exception in any received row still closes con1 and dr,
        ' and then leaves the method.
        Try
        While dr.Read = True
            ' The receive date (column 12) is tested against the range, and column 13 supplies the
            ' unit code for the area.
            If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, dr.GetString(12)) And TORVAVIK.CheckGreaterMonth(dr.GetString(12), Datto.Text)) Then
                p = dr.GetString(13)
                vWorkSheet.Cells(roww1, 1) = dr.GetString(12) 'date

                ' The leading space keeps Excel from reading a challan/number pair such as 12/3 as
                ' a date.
                vWorkSheet.Cells(roww1, 2) = " " & dr.GetString(6) & "/" & dr.GetString(3) 'challanno/cno
                ' frist showing the quality, design and color of the received carpet
                'for that querying the data from the sheetdetails table

                con1.Open()
                qrry = "select * from sheetdetails where osno=@osno and tno=@tno"

                cmdselect = New MySqlCommand(qrry, con1)
                cmdselect.Parameters.AddWithValue("@osno", dr.GetString(1))
                cmdselect.Parameters.AddWithValue("@tno", dr.GetString(4))
                Dim dr12 As MySqlDataReader
                ' haskey turns True only after the key bookkeeping succeeds; areacost is touched
                ' below only when haskey is True.
                Dim haskey As Boolean = False
                dr12 = cmdselect.ExecuteReader
                Try
                    ' The result of Read is ignored. With no sheetdetails row, GetString throws
                    ' into the outer catch, so quality, design and colour stay blank and haskey
                    ' stays False.
                    dr12.Read()

                    q = dr12.GetString(14)
                    ' cpresent is reset for every row, so a match found for an earlier row does
                    ' not carry over.
                    cpresent = False
                    ''for the purpose of the lists
                    Try

                        ' The first key is added without searching. The first-key branch and the
                        ' no-match branch both leave cpresent False, and that is what later makes
                        ' areacost gain an entry aligned with the new key.
                        If oct = 0 Then 'if first element of list
                            columm.Add(q)
                            matpresent.Add(dr12.GetString(2))
                            colorpresent.Add(dr12.GetString(1))
                            oct = oct + 1

                        Else 'if list is not empty
                            Dim ii As Integer = 0
                            ' A linear search over the existing keys. On a match, ooct records its
                            ' index, which is used later to add this row's area to the right
                            ' total.
                            For ii = 0 To columm.Count - 1
                                If columm(ii) = q And matpresent(ii) = dr12.GetString(2) And colorpresent(ii) = dr12.GetString(1) Then
                                    ooct = ii
                                    cpresent = True
                                    Exit For
                                End If
                            Next
                            If cpresent = False Then
                                columm.Add(q) 'insert into list
                                matpresent.Add(dr12.GetString(2))
                                colorpresent.Add(dr12.GetString(1))
                                oct = oct + 1
                            End If

                        End If
                        haskey = True
                    Catch ex As Exception

                    End Try
                    ' Apostrophes keep quality, design and colour as text in Excel. If the
                    ' sheetdetails read failed, these lines are skipped by the outer catch.
                    vWorkSheet.Cells(roww1, 3) = "'" & dr12.GetString(14)
                    vWorkSheet.Cells(roww1, 4) = "'" & dr12.GetString(2)
                    vWorkSheet.Cells(roww1, 5) = "'" & dr12.GetString(4)

                    dr12.Close()

                Catch ex As Exception
                    dr12.Close()
                End Try

                vWorkSheet.Cells(roww1, 6) = dr.GetString(11) 'size

                vWorkSheet.Cells(roww1, 7) = dr.GetString(7) 'pcs
                vWorkSheet.Cells(roww1, 8) = dr.GetString(10) 'weit

                ' wtt sums received weight from column 10 as text converted to a number; it
                ' becomes the received weight total and the base of the yarn summary.
                wtt = wtt + dr.GetString(10)
                ' The same unit-code choice as in the issued section. An unknown code leaves cAREA
                ' at its previous value.
                If p = "M" Then
                    CalculateArea(dr.GetString(11), "Meter")
                ElseIf p = "F" Then
                    CalculateArea(dr.GetString(11), "Feet")
                ElseIf p = "Y" Then
                    CalculateArea(dr.GetString(11), "Yard")
                ElseIf p = "I" Then
                    CalculateArea(dr.GetString(11), "Inch")
                ElseIf p = "P" Then
                    CalculateArea(dr.GetString(11), "Piece")
                End If

                ' Received area is cAREA times pieces (column 7). The same product feeds the
                ' amount, areacost and areacostT2.
                vWorkSheet.Cells(roww1, 9) = cAREA * dr.GetString(7) 'area
                Dim cm As MySqlCommand
                Dim dr123 As MySqlDataReader
                Dim xrate1 As Decimal = 0

                ' The rate is read from isudetails.knots, matched on osno, wf and slip number of
                ' the received row. It runs on con1 after dr12 has been closed, because con1 can
                ' hold only one open reader.
                cm = New MySqlCommand("select knots from isudetails where osno=@osno and wf=@wf and slipno=@slipno", con1)
                cm.Parameters.AddWithValue("@osno", dr.GetString(1))
                cm.Parameters.AddWithValue("@wf", dr.GetString(4))
                cm.Parameters.AddWithValue("@slipno", dr.GetString(2))
                dr123 = cm.ExecuteReader

                ' Only the first matching rate row is used. With no row, GetString throws, the
                ' catch closes the reader, and xrate1 stays 0 with the Rate cell left blank.
                Try
                    dr123.Read()
                    vWorkSheet.Cells(roww1, 10) = dr123.GetString(0)
                    xrate1 = CDec(dr123.GetString(0))
                    dr123.Close()
                Catch ex As Exception
                    dr123.Close()
                End Try

                ' With no rate found, or a rate of 0, the amount is 0 and adds nothing to the
                ' total. For example, 18 area gives 0 with no rate, or 810 at rate 45.
                If xrate1 = 0 Then
                    vWorkSheet.Cells(roww1, 11) = 0
                Else
                    vWorkSheet.Cells(roww1, 11) = cAREA * dr.GetString(7) * xrate1
                    totalamnt = totalamnt + cAREA * dr.GetString(7) * xrate1
                End If

                ' areacost(i) accumulates the received area for key i of the three key lists. A
                ' new entry is added here only when a new key was added above.
                If haskey And cpresent = False Then
                    areacost.Add(cAREA * dr.GetString(7))
                ElseIf haskey Then
                    ' For example, two receipts of the same key with areas 18 and 12 leave 30 at
                    ' index ooct.
                    areacost(ooct) = areacost(ooct) + (cAREA * dr.GetString(7))

                End If

                ' GetValue followed by ToString turns a null penalty into an empty cell instead of
                ' throwing.
                vWorkSheet.Cells(roww1, 12) = dr.GetValue(8).ToString() 'penalty
                areacostT2 = areacostT2 + (cAREA * dr.GetString(7))
                ' A null or non-numeric penalty throws at the first addition, so neither total
                ' changes for that row.
                Try
                    totwt = totwt + dr.GetString(8)
                    totalothercost = totalothercost + dr.GetString(8)
                Catch ex As Exception
                    totwt = totwt + 0
                End Try
                ' totpcs sums pieces. When it ends at zero, a "no carpets" line is printed in
                ' place of rows.
                totpcs = totpcs + dr.GetString(7)

                roww1 = roww1 + 1
                con1.Close()
            End If
        End While
        Finally
            con1.Close()
            dr.Close()
        End Try
        If totpcs = 0 Then
            vWorkSheet.Cells(roww1, 2) = "No carpets had been received till now."
            roww1 = roww1 + 1
        End If
        dr.Close()  'finally close the reader
        'show total below
        vWorkSheet.Cells(roww1, 7) = "--------------" 'qty
        vWorkSheet.Cells(roww1, 8) = "--------------" 'wt
        vWorkSheet.Cells(roww1, 9) = "--------------" 'area
        vWorkSheet.Cells(roww1, 10) = "--------------" 'rate
        vWorkSheet.Cells(roww1, 11) = "--------------" 'amount
        vWorkSheet.Cells(roww1, 12) = "--------------" 'penalty
        roww1 = roww1 + 1

        ' The totals row for received carpets: pieces, weight, total area and amount. The Rate
        ' column gets a dash because a sum of rates would mean nothing.
        vWorkSheet.Cells(roww1, 6) = "Total"
        vWorkSheet.Cells(roww1, 7) = totpcs
        vWorkSheet.Cells(roww1, 8) = wtt
        vWorkSheet.Cells(roww1, 9) = areacostT2
        vWorkSheet.Cells(roww1, 10) = "-"
        vWorkSheet.Cells(roww1, 11) = totalamnt
        vWorkSheet.Cells(roww1, 12) = totalothercost
        roww1 = roww1 + 1
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''materials issued
        'for showing materials issued.
        vWorkSheet.Cells(roww1, 1) = "Materials Issued________________________________________________________________________________________________________"

        roww1 = roww1 + 2

        ' roww2 records the header row, so the right-hand material table in columns 6 to 12 starts
        ' level with the issued-materials list on the left.
        roww2 = roww1

        vWorkSheet.Cells(roww1, 1) = "Date"
        vWorkSheet.Cells(roww1, 2) = "Challan No"
        vWorkSheet.Cells(roww1, 3) = "Material"
        vWorkSheet.Cells(roww1, 4) = "Sub Material"
        vWorkSheet.Cells(roww1, 5) = "Qnty (Kg)"

        roww1 = roww1 + 1
        allotedd = 0
        qntyy2 = 0

        ' Issued materials for the contractor, in date order; column 4 is the issue date used for
        ' the range filter.
        qry4 = "select * from issuedmaterial where id=@id order by dat"
        cmdselect = New MySqlCommand(qry4, con)
        cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)
        isudr = cmdselect.ExecuteReader
        While isudr.Read = True
            If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, isudr.GetString(4)) And TORVAVIK.CheckGreaterMonth(isudr.GetString(4), Datto.Text)) Then

                vWorkSheet.Cells(roww1, 1) = isudr.GetString(4)
                vWorkSheet.Cells(roww1, 2) = isudr.GetString(3)
                vWorkSheet.Cells(roww1, 3) = "'" & isudr.GetString(5)
                vWorkSheet.Cells(roww1, 4) = "'" & isudr.GetString(6)

                ' The quantity in column 7 is converted implicitly to Decimal; a null value would
                ' throw here.
                qntyy2 = isudr.GetValue(7)

                vWorkSheet.Cells(roww1, 5) = qntyy2
                allotedd = allotedd + qntyy2

                roww1 = roww1 + 1

            End If
        End While
        isudr.Close()

        ' The message appears when the kept quantities sum to zero, which also covers the case of
        ' no rows in range.
        If allotedd = 0 Then
            vWorkSheet.Cells(roww1, 2) = "No materials issued."
            roww1 = roww1 + 1
        End If

        vWorkSheet.Cells(roww1, 5) = "-----------------"
        roww1 = roww1 + 1

        vWorkSheet.Cells(roww1, 4) = "Total Kg."
        ' The issued total is shown with two decimals, while the right-hand table uses three.
        vWorkSheet.Cells(roww1, 5) = Format(allotedd, "0.00")
        roww1 = roww1 + 1

        '***********************
        'issue here

        vWorkSheet.Cells(roww2, 6) = "Material"
        vWorkSheet.Cells(roww2, 7) = "Sub Material"
        vWorkSheet.Cells(roww2, 8) = "Req. Kg."
        vWorkSheet.Cells(roww2, 9) = "Isu. Kg."
        vWorkSheet.Cells(roww2, 10) = "Ret. Kg."
        vWorkSheet.Cells(roww2, 11) = "Balance"
        vWorkSheet.Cells(roww2, 12) = "Mt.Amnt."
        roww2 = roww2 + 1
        wfin = 0

        designs = New List(Of String)
        qualities = New List(Of String)
        colors = New List(Of String)
        areas = New List(Of Decimal)
        mat = New List(Of String)
        mat2 = New List(Of String)
        intq = New List(Of Decimal)
        mat1 = New List(Of String)
        mat22 = New List(Of String)
        reqqty = New List(Of Decimal)

        ' RadioButton1 bases the requirement on issued orders: their areas are grouped by key,
        ' multiplied by per-area material quantities, and grouped again by material. Otherwise the
        ' received keys and areacost are used.
        If RadioButton1.Checked = True Then
            'By order
            Dim q1 As String = "select osno,tno,quantity,len,startbale,endbale,paymode,slipno,dat from issueorder where id=@id order by slipno"
            cmdselect = New MySqlCommand(q1, con)
            cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)
            osdr = cmdselect.ExecuteReader
            Dim qry As String = ""

            While osdr.Read = True

                If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, osdr.GetString(8)) And TORVAVIK.CheckGreaterMonth(osdr.GetString(8), Datto.Text)) Then
                    wfin = osdr.GetString(1)
                    osno = osdr.GetString(0)
                    con1.Open()

                    ' Each isudetails row matching the order's osno, wf and slip number becomes
                    ' one entry in the parallel lists qualities, designs, colors and areas.
                    qry = "select quality, ph, wp from isudetails where osno=@osno and  wf=@wf and  slipno=@slipno"
                    cmdslip = New MySqlCommand(qry, con1)
                    cmdslip.Parameters.AddWithValue("@osno", osdr.GetString(0))
                    cmdslip.Parameters.AddWithValue("@wf", wfin)
                    cmdslip.Parameters.AddWithValue("@slipno", osdr.GetString(7))
                    srdr = cmdslip.ExecuteReader

                    While srdr.Read = True
                        ' Column 3 supplies the unit code and column 6 the size string given to
                        ' CalculateArea.
                        If osdr.GetValue(3) = "M" Then
                            CalculateArea(osdr.GetValue(6).ToString, "Meter")
                        ElseIf osdr.GetValue(3) = "F" Then
                            CalculateArea(osdr.GetValue(6).ToString, "Feet")
                        ElseIf osdr.GetValue(3) = "Y" Then
                            CalculateArea(osdr.GetValue(6).ToString, "Yard")
                        ElseIf osdr.GetValue(3) = "I" Then
                            CalculateArea(osdr.GetValue(6).ToString, "Inch")
                        ElseIf osdr.GetValue(3) = "P" Then
                            CalculateArea(osdr.GetValue(6).ToString, "Piece")
                        End If

                        con2.Open()
                        ' The mat and mat2 entries added in this loop are cleared before the
                        ' material step, so they never reach the sheet.
                        Dim qk1 As String = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"
                        Dim cmf As MySqlCommand
                        Dim drf As MySqlDataReader
                        cmf = New MySqlCommand(qk1, con2)
                        cmf.Parameters.AddWithValue("@quality", srdr.GetString(0))
                        cmf.Parameters.AddWithValue("@design", srdr.GetString(1))
                        cmf.Parameters.AddWithValue("@color", srdr.GetString(2))
                        drf = cmf.ExecuteReader
                        While drf.Read
                            mat.Add(drf.GetString(1))
                            mat2.Add(drf.GetString(2))
                        End While
                        drf.Close()
                        con2.Close()
                        qualities.Add(srdr.GetString(0))
                        designs.Add(srdr.GetString(1))
                        colors.Add(srdr.GetString(2))
                        ' The entry's area is the order quantity times cAREA. For example,
                        ' quantity 4 with cAREA 6 adds 24.
                        areas.Add(osdr.GetString(2) * cAREA)
                    End While
                    srdr.Close()
                    con1.Close()
                End If
            End While
            osdr.Close()

            Dim jn, jn1, jn2 As List(Of String)
            jn = New List(Of String)
            jn1 = New List(Of String)
            jn2 = New List(Of String)
            Dim chquantconsumed As Decimal = 0
            Dim contrr As Boolean = False

            'summing up the area of the same quality, design and color
            For bn = 0 To designs.Count - 1

                If bn = 0 Then
                    jn.Add(designs(bn))
                    jn1.Add(qualities(bn))
                    jn2.Add(colors(bn))

                    For op = 0 To areas.Count - 1
                        If designs(bn) = designs(op) And colors(bn) = colors(op) And qualities(bn) = qualities(op) Then
                            chquantconsumed = chquantconsumed + areas(op)
                        End If
                    Next
                    reqqty.Add(chquantconsumed)

                Else
                    ' contrr records whether this key is already in jn. If it is, the key and its
                    ' area were counted when it first appeared.
                    For op = 0 To jn.Count - 1
                        If jn(op) = designs(bn) And jn2(op) = colors(bn) And jn1(op) = qualities(bn) Then
                            contrr = True
                        End If
                    Next

                    If contrr = False Then

                        For op = 0 To areas.Count - 1
                            If designs(bn) = designs(op) And colors(bn) = colors(op) And qualities(bn) = qualities(op) Then
                                chquantconsumed = chquantconsumed + areas(op)
                            End If
                        Next

                        jn.Add(designs(bn))
                        jn1.Add(qualities(bn))
                        jn2.Add(colors(bn))
                        reqqty.Add(chquantconsumed)

                    End If

                End If

                ' Both flags are reset for the next index, so a match found for one entry does not
                ' suppress the next.
                contrr = False
                chquantconsumed = 0
            Next

            ' The lists are emptied so the material pass below fills them from scratch, aligned
            ' with the distinct keys.
            mat.Clear()
            mat2.Clear()
            intq.Clear()
            mat1.Clear()
            mat22.Clear()

            ' For each distinct key, every materialsetting2 row gives a material, a submaterial
            ' and a per-area quantity. intq is that quantity times the key's area, for example 0.5
            ' × 30 = 15 kg.
            For bn = 0 To jn.Count - 1
                con3.Open()

                Dim qk1 As String
                qk1 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"

                Dim cmf As MySqlCommand

                Dim drf As MySqlDataReader
                cmf = New MySqlCommand(qk1, con3)
                cmf.Parameters.AddWithValue("@quality", jn1(bn))
                cmf.Parameters.AddWithValue("@design", jn(bn))
                cmf.Parameters.AddWithValue("@color", jn2(bn))
                drf = cmf.ExecuteReader

                While drf.Read
                    mat.Add(drf.GetString(1))
                    ''same as recording the req and assigning it the original materials present.
                    mat2.Add(drf.GetString(2))

                    intq.Add(drf.GetString(0) * reqqty(bn))
                End While
                drf.Close()
                con3.Close()
            Next
            ' reqqty is cleared here and refilled below with one total per distinct material pair,
            ' aligned with mat1 and mat22.
            reqqty.Clear()

            Dim reqsum As Decimal = 0

            'for eliminating the already present material and summing up qnty then
            For bn = 0 To mat.Count - 1
                reqsum = 0
                contrr = False

                If bn = 0 Then
                    mat1.Add(mat(bn))
                    mat22.Add(mat2(bn))

                    For op = 0 To mat.Count - 1
                        If mat(bn) = mat(op) And mat2(bn) = mat2(op) Then
                            reqsum = reqsum + intq(op)
                        End If
                    Next
                    reqqty.Add(reqsum)
                    reqsum = 0
                Else
                    reqsum = 0

                    For op = 0 To mat1.Count - 1
                        If mat1(op) = mat(bn) And mat22(op) = mat2(bn) Then
                            contrr = True
                        End If
                    Next

                    If contrr = False Then
                        For op = 0 To mat.Count - 1
                            If mat(bn) = mat(op) And mat2(bn) = mat2(op) Then
                                reqsum = reqsum + intq(op)
                            End If
                        Next
                        mat1.Add(mat(bn))
                        mat22.Add(mat2(bn))
                        reqqty.Add(reqsum)
                    End If
                End If

                reqsum = 0
                contrr = False
            Next

        Else

            ' The received-based requirement uses the key lists built from received carpets.
            ' areacost(bn) lines up with key bn because entries were added to both in the same
            ' received row.
            For bn = 0 To matpresent.Count - 1
                con3.Open()
                Dim qk1 As String
                qk1 = "select quantity,material,submaterial from materialsetting2 where quality=@quality and design=@design and color=@color"

                Dim cmf As MySqlCommand

                Dim drf As MySqlDataReader
                cmf = New MySqlCommand(qk1, con3)
                cmf.Parameters.AddWithValue("@quality", columm(bn))
                cmf.Parameters.AddWithValue("@design", matpresent(bn))
                cmf.Parameters.AddWithValue("@color", colorpresent(bn))
                drf = cmf.ExecuteReader

                While drf.Read
                    mat.Add(drf.GetString(1))
                    ''same as recording the req and assigning it the original materials present.
                    mat2.Add(drf.GetString(2))

                    intq.Add(drf.GetString(0) * areacost(bn))
                End While
                drf.Close()
                con3.Close()
            Next
            ' areacost is cleared and reused for per-material required kilograms, aligned with
            ' mat1 and mat22 as the loop below builds them.
            areacost.Clear()

            Dim roww21 As Decimal = 0
            Dim chkers As Boolean = False

            'for eliminating the already present material and summing up qnty then
            For bn = 0 To mat.Count - 1
                roww21 = 0
                chkers = False

                If bn = 0 Then
                    mat1.Add(mat(bn))
                    mat22.Add(mat2(bn))

                    For op = 0 To mat.Count - 1
                        If mat(bn) = mat(op) And mat2(bn) = mat2(op) Then
                            roww21 = roww21 + intq(op)
                        End If
                    Next
                    areacost.Add(roww21)
                    roww21 = 0
                Else
                    For op = 0 To mat1.Count - 1
                        If mat1(op) = mat(bn) And mat22(op) = mat2(bn) Then
                            chkers = True
                        End If
                    Next

                    If chkers = False Then
                        For op = 0 To mat.Count - 1
                            If mat(bn) = mat(op) And mat2(bn) = mat2(op) Then
                                roww21 = roww21 + intq(op)
                            End If
                        Next
                        mat1.Add(mat(bn).Trim)
                        mat22.Add(mat2(bn).Trim)
                        areacost.Add(roww21)
                    End If
                End If

                roww21 = 0
                chkers = False
            Next

        End If

        totreq = 0
        totissu = 0
        issuedwt = 0
        totret = 0
        cottonqn = 0
        woolqn = 0
        silkqn = 0

        ' One table row for each distinct material and submaterial pair required.
        For matcount As Integer = 0 To mat1.Count - 1

            vWorkSheet.Cells(roww2, 6) = " " & mat1(matcount) 'mat
            vWorkSheet.Cells(roww2, 7) = " " & mat22(matcount) 'submat

            If RadioButton1.Checked = True Then
                vWorkSheet.Cells(roww2, 8) = Format(reqqty(matcount), "0.000") 'req q
                ' The total adds the three-decimal formatted figure, so totreq equals the sum of
                ' the values shown in the column.
                totreq = totreq + Format(reqqty(matcount), "0.000")
            Else
                vWorkSheet.Cells(roww2, 8) = Format(areacost(matcount), "0.000") 'req q
                totreq = totreq + Format(areacost(matcount), "0.000")
            End If

            'get the issued materials
            Dim toti As Decimal = 0

            ' Issued kilograms for this pair are summed over rows dated in range (column 1); a row
            ' whose quantity fails to convert is skipped.
            Try
                Dim qk1 As String
                qk1 = "select quantity,dat from issuedmaterial where material=@material and submaterial=@submaterial and id=@id"

                cmdselect = New MySqlCommand(qk1, con)
                cmdselect.Parameters.AddWithValue("@material", mat1(matcount))
                cmdselect.Parameters.AddWithValue("@submaterial", mat22(matcount))
                cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)
                dr = cmdselect.ExecuteReader
                While dr.Read = True
                    If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, dr.GetString(1)) And TORVAVIK.CheckGreaterMonth(dr.GetString(1), Datto.Text)) Then
                        Try
                            toti = toti + dr.GetValue(0)

                        Catch ex As Exception
                        End Try
                    End If
                End While
                dr.Close()

                Dim retall As Decimal = 0
                ' Returned kilograms come from creditmaterial: column 2 is the date and column 5
                ' the quantity. Rows that fail to convert are skipped, and a failing query leaves
                ' retall at 0.
                Try
                    qk1 = "select * from creditmaterial where material=@material and submaterial=@submaterial and id=@id"

                    cmdselect = New MySqlCommand(qk1, con)
                    cmdselect.Parameters.AddWithValue("@material", mat1(matcount))
                    cmdselect.Parameters.AddWithValue("@submaterial", mat22(matcount))
                    cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)
                    dr = cmdselect.ExecuteReader

                    While dr.Read = True

                        If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, dr.GetString(2)) And TORVAVIK.CheckGreaterMonth(dr.GetString(2), Datto.Text)) Then
                            Try
                                retall = retall + (dr.GetString(5))

                            Catch ex As Exception
                            End Try
                        End If
                    End While
                    dr.Close()
                Catch ex As Exception

                End Try

                vWorkSheet.Cells(roww2, 9) = Format(toti, "0.000")
                vWorkSheet.Cells(roww2, 10) = Format(retall, "0.000")

                ' Only in the received basis, issued kilograms are sorted into wool or silk
                ' buckets by exact material spellings. Any other spelling or case falls into
                ' neither bucket.
                If RadioButton1.Checked = False Then
                    If mat1(matcount) = "WOOL" Or mat1(matcount) = "Wool" Or mat1(matcount) = "HS KATI 60C" Or mat1(matcount) = "WOOLL" Or mat1(matcount) = "HS-KATI 60C" Or mat1(matcount) = "Wooll" Or mat1(matcount) = "WOOLEN YARN" Or mat1(matcount) = "Woolen Yarn" Or mat1(matcount) = "Woolen yarn" Or mat1(matcount) = "woolen Yarn" Then
                        woolqn = woolqn + Format(toti, "0.00")

                    End If

                    If mat1(matcount) = "SILK YARN" Or mat1(matcount) = "Silk" Or mat1(matcount) = "silk" Or mat1(matcount) = "POLYSTER" Or mat1(matcount) = "Polyester" Or mat1(matcount) = "POLYESTER" Or mat1(matcount) = "polyester" Then
                        silkqn = silkqn + Format(toti, "0.00")
                    End If
                End If

                If RadioButton1.Checked = True Then
                    ' Balance is required minus issued plus returned. For example, 24 required, 20
                    ' issued and 1 returned gives 5.000.
                    vWorkSheet.Cells(roww2, 11) = Format(((reqqty(matcount) - toti) + retall), "0.000")
                    issuedwt = issuedwt + CDbl(Format(reqqty(matcount) - toti, "0.000"))
                Else
                    vWorkSheet.Cells(roww2, 11) = Format(((areacost(matcount) - toti) + retall), "0.000")
                    issuedwt = issuedwt + CDbl(Format(areacost(matcount) - toti, "0.000"))
                End If
                totissu = totissu + toti

                totret = totret + retall
                ' The material amount column is filled with 0 on every line.
                vWorkSheet.Cells(roww2, 12) = 0
            Catch ex As Exception

            End Try
            ' roww2 advances even when the row's block threw, so a failed material leaves a partly
            ' filled or empty line.
            roww2 = roww2 + 1

        Next

        ' With CheckBox3, issued materials that have no requirement line are added, with a
        ' required value of 0.00.
        If CheckBox3.Checked = True Then
            qry3 = "select distinct(material) from issuedmaterial where id=@id"
            cmdselect = New MySqlCommand(qry3, con)
            cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)
            drr = cmdselect.ExecuteReader
            Dim mater As String
            Dim submat As String
            Dim pep As Integer = 0

            While drr.Read
                con1.Open()

                ' For each distinct material, the distinct submaterials are read on con1, because
                ' drr still holds con.
                qry3 = "select distinct(submaterial) from issuedmaterial where material=@material and id=@id"
                cmdr = New MySqlCommand(qry3, con1)
                cmdr.Parameters.AddWithValue("@material", drr.GetString(0))
                cmdr.Parameters.AddWithValue("@id", ComboBox1.Text)
                drr1 = cmdr.ExecuteReader

                Try

                    While drr1.Read = True
                        Dim issuederd As Decimal = 0
                        Dim cpp5 As Boolean = False
                        mater = drr.GetString(0)
                        submat = drr1.GetString(0)

                        ' The trimmed names in mat1 and mat22 are compared, so a pair already
                        ' listed above is not printed twice.
                        For pep = 0 To mat1.Count - 1
                            If mat1(pep).Trim = mater And mat22(pep).Trim = submat Then
                                cpp5 = True
                                Exit For
                            End If
                        Next
                        If cpp5 = False Then
                            Dim srdr2 As MySqlDataReader

                            ' con2 runs the per-pair sums while con1 and con hold open readers.
                            ' The Finally blocks close it, so the next Open can succeed.
                            con2.Open()
                            qry3 = "select quantity,dat from issuedmaterial where material=@material and submaterial=@submaterial and id=@id"
                            Dim cmdlr As MySqlCommand
                            cmdlr = New MySqlCommand(qry3, con2)
                            cmdlr.Parameters.AddWithValue("@material", drr.GetString(0))
                            cmdlr.Parameters.AddWithValue("@submaterial", drr1.GetString(0))
                            cmdlr.Parameters.AddWithValue("@id", ComboBox1.Text)
                            srdr2 = cmdlr.ExecuteReader
                            Try
                                While srdr2.Read = True
                                    If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, srdr2.GetString(1)) And TORVAVIK.CheckGreaterMonth(srdr2.GetString(1), Datto.Text)) Then
                                        Try
                                            issuederd += srdr2.GetValue(0)

                                        Catch ex As Exception

                                        End Try
                                    End If
                                End While
                            Catch ex As Exception
                            Finally
                                srdr2.Close()
                                con2.Close()
                            End Try
                            vWorkSheet.Cells(roww2, 6) = " " & drr.GetString(0) 'mat
                            vWorkSheet.Cells(roww2, 7) = " " & drr1.GetString(0) 'submat
                            vWorkSheet.Cells(roww2, 8) = "0.00" 'reqd

                            vWorkSheet.Cells(roww2, 9) = Format(issuederd, "0.000") 'issued
                            con2.Open()
                            Dim xzyt As Decimal = 0
                            Dim q5 As String
                            q5 = "select * from creditmaterial where material=@material and submaterial=@submaterial and id=@id"

                            Dim crdr As MySqlDataReader

                            Dim cmm As MySqlCommand
                            cmm = New MySqlCommand(q5, con2)
                            cmm.Parameters.AddWithValue("@material", drr.GetString(0))
                            cmm.Parameters.AddWithValue("@submaterial", drr1.GetString(0))
                            cmm.Parameters.AddWithValue("@id", ComboBox1.Text)
                            crdr = cmm.ExecuteReader
                            Try
                                While crdr.Read = True

                                    If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, crdr.GetString(2)) And TORVAVIK.CheckGreaterMonth(crdr.GetString(2), Datto.Text)) Then
                                        Try
                                            xzyt += CDbl(crdr.GetString(5))

                                        Catch ex As Exception
                                        End Try
                                    End If
                                End While
                            Catch ex As Exception
                            Finally
                                crdr.Close()
                                con2.Close()
                            End Try
                            vWorkSheet.Cells(roww2, 10) = Format(xzyt, "0.000")
                            If RadioButton1.Checked = False Then
                                ' cottonqn grows only here, from materials without a requirement
                                ' line that are spelled SOOT or COTTON YARN.
                                If mater = "SOOT" Or mater = "COTTON YARN" Then
                                    cottonqn = cottonqn + Format(issuederd, "0.00")

                                End If

                                If mater = "WOOL" Or mater = "Wool" Or mater = "HS KATI 60C" Or mater = "WOOLL" Or mater = "HS-KATI 60C" Or mater = "Wooll" Or mater = "WOOLEN YARN" Or mater = "Woollen Yarn" Or mater = "Woollen yarn" Or mater = "woollen Yarn" Then
                                    woolqn = woolqn + Format(issuederd, "0.00")
                                End If

                                If mater = "SILK YARN" Or mater = "Silk" Or mater = "silk" Or mater = "POLYSTER" Or mater = "Polyester" Or mater = "POLYESTER" Or mater = "polyester" Then
                                    silkqn = silkqn + Format(issuederd, "0.00")
                                End If

                            End If

                            If RadioButton1.Checked = True Then
                                ' With nothing required, the balance is returned minus issued. For
                                ' example, 5 issued and 2 returned gives -3.000.
                                vWorkSheet.Cells(roww2, 11) = Format(((0 - issuederd) + xzyt), "0.000") 'balance
                            Else
                                vWorkSheet.Cells(roww2, 11) = Format(((0 - issuederd) + xzyt), "0.000") 'balance
                            End If

                            ' Issued and returned totals include these extra lines. totreq does
                            ' not change, since their requirement is 0.
                            totissu = totissu + issuederd

                            totret = totret + xzyt

                            vWorkSheet.Cells(roww2, 12) = 0
                            roww2 = roww2 + 1
                        End If
                    End While
                Catch ex As Exception
                Finally
                    drr1.Close()
                    con1.Close()
                End Try
            End While
            drr.Close()
        End If

        vWorkSheet.Cells(roww2, 7) = "----------------"
        vWorkSheet.Cells(roww2, 8) = "----------------"
        vWorkSheet.Cells(roww2, 9) = "----------------"
        vWorkSheet.Cells(roww2, 10) = "----------------"
        vWorkSheet.Cells(roww2, 11) = "----------------"
        roww2 = roww2 + 1
        vWorkSheet.Cells(roww2, 7) = "Total"
        vWorkSheet.Cells(roww2, 8) = (Format(totreq, "0.000"))
        vWorkSheet.Cells(roww2, 9) = (Format(totissu, "0.000"))
        vWorkSheet.Cells(roww2, 10) = (Format(totret, "0.000"))
        ' The total balance follows the per-line rule: required minus issued plus returned.
        vWorkSheet.Cells(roww2, 11) = (Format((totreq - totissu) + totret, "0.000"))
        roww2 = roww2 + 1

        ' The yarn summary shows only for the received basis. It takes the received weight wtt and
        ' subtracts the issued buckets. For example, 100 - 20 cotton gives REQ.YARN 80, and 100 -
        ' 20 - 50 - 10 gives a BALANCE of 20.
        If RadioButton1.Checked = False Then

            vWorkSheet.Cells(roww2, 8) = "_________________________________________________________"
            roww2 = roww2 + 1
            vWorkSheet.Cells(roww2, 6) = "TOTAL Wt. "
            vWorkSheet.Cells(roww2, 7) = "TANA"
            vWorkSheet.Cells(roww2, 8) = "COTTON"
            vWorkSheet.Cells(roww2, 9) = "REQ.YARN"
            vWorkSheet.Cells(roww2, 10) = "WOOLEN"
            vWorkSheet.Cells(roww2, 11) = "SILK"
            vWorkSheet.Cells(roww2, 12) = "BALANCE"
            roww2 = roww2 + 1
            vWorkSheet.Cells(roww2, 6) = wtt
            vWorkSheet.Cells(roww2, 7) = "0"
            vWorkSheet.Cells(roww2, 8) = cottonqn
            vWorkSheet.Cells(roww2, 9) = wtt - cottonqn
            vWorkSheet.Cells(roww2, 10) = woolqn
            vWorkSheet.Cells(roww2, 11) = silkqn
            vWorkSheet.Cells(roww2, 12) = wtt - cottonqn - woolqn - silkqn
            roww2 = roww2 + 1

        End If

        ' The returned section resumes below whichever column, left list or right table, reached
        ' further down.
        If roww2 > roww1 Then
            roww1 = roww2
        End If

        ''''''''''''''''''''''''''''''''MATERIALS RETURNED
        vWorkSheet.Cells(roww1, 1) = "Materials Returned______________________________________________________________________________________________________"

        roww1 = roww1 + 2

        vWorkSheet.Cells(roww1, 1) = "Date"
        vWorkSheet.Cells(roww1, 2) = "Challan No"
        vWorkSheet.Cells(roww1, 3) = "Material"
        vWorkSheet.Cells(roww1, 4) = "Sub Material"
        vWorkSheet.Cells(roww1, 5) = "Qnty (Kg)"

        roww1 = roww1 + 1
        ' Returned materials in challan order. The columns used are 2 date, 8 challan, 3 material,
        ' 4 submaterial and 5 quantity.
        qry3 = "select * from creditmaterial where id=@id order by challan"
        cmdselect = New MySqlCommand(qry3, con)
        cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)
        dr = cmdselect.ExecuteReader
        Dim chk1 As Boolean = False
        Dim totretqty As Decimal = 0
        qntyy2 = 0

        While dr.Read = True
            If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, dr.GetString(2)) And TORVAVIK.CheckGreaterMonth(dr.GetString(2), Datto.Text)) Then
                chk1 = True
                vWorkSheet.Cells(roww1, 1) = dr.GetValue(2)
                vWorkSheet.Cells(roww1, 2) = dr.GetValue(8)
                vWorkSheet.Cells(roww1, 3) = dr.GetValue(3)
                vWorkSheet.Cells(roww1, 4) = dr.GetValue(4)
                qntyy2 = dr.GetValue(5)
                vWorkSheet.Cells(roww1, 5) = Format(qntyy2, "0.000")

                totretqty = totretqty + qntyy2

                roww1 = roww1 + 1
            End If
        End While

        ' chk1 turns True on the first row in range. Without one, a message replaces both the
        ' separator and the total.
        If chk1 = False Then
            vWorkSheet.Cells(roww1, 2) = "No Materials Returned!"
        Else
            vWorkSheet.Cells(roww1, 5) = "-----------"
            roww1 = roww1 + 1
            vWorkSheet.Cells(roww1, 4) = "Total Kg"
            vWorkSheet.Cells(roww1, 5) = Format(totretqty, "0.000")
        End If
        'close the data reader
        dr.Close()

        'to leave a blank line
        roww1 = roww1 + 1

        If Not CheckBox1.Checked Then
            vWorkSheet.Cells(roww1, 1) = "Payment Details_______________________________________________________________________________________________________"
            roww1 = roww1 + 2

            ' pctotqnty keeps this header row, so the Penalty, Paid and Balance headings and
            ' values can be added beside it after payments are summed.
            pctotqnty = roww1
            vWorkSheet.Cells(roww1, 2) = "Area"
            vWorkSheet.Cells(roww1, 3) = "Rate"
            vWorkSheet.Cells(roww1, 4) = "Amount"

            roww1 = roww1 + 1
            vWorkSheet.Cells(roww1, 2) = areacostT2
            ' The average rate is amount divided by area, for example 810 / 18 = 45.00. A zero
            ' area or amount prints 0 and avoids dividing by zero.
            If totalamnt = 0 Or areacostT2 = 0 Then
                vWorkSheet.Cells(roww1, 3) = 0
            Else
                vWorkSheet.Cells(roww1, 3) = Format(totalamnt / areacostT2, "0.00")
            End If

            vWorkSheet.Cells(roww1, 4) = totalamnt

            roww1 = roww1 + 1

            Dim qry7 As String = "select * from payments where id=@id  order by slipno"
            cmdselect = New MySqlCommand(qry7, con)
            ' Payments are filtered by the contractor id in ComboBox1.Text.
            cmdselect.Parameters.AddWithValue("@id", ComboBox1.Text)

            Dim demb As MySqlDataReader
            demb = cmdselect.ExecuteReader
            vWorkSheet.Cells(roww1, 3) = "______________"
            vWorkSheet.Cells(roww1, 4) = "_________________"
            vWorkSheet.Cells(roww1, 5) = "_________________"
            vWorkSheet.Cells(roww1, 6) = "_________________"
            vWorkSheet.Cells(roww1, 7) = "_____________"
            roww1 = roww1 + 1
            vWorkSheet.Cells(roww1, 3) = "Date"
            vWorkSheet.Cells(roww1, 4) = "Slip No"

            vWorkSheet.Cells(roww1, 5) = "Chq/Vch No."

            vWorkSheet.Cells(roww1, 7) = "Amount (Rs.)"
            roww1 = roww1 + 1

            Dim totalamntpaid As Decimal = 0

            While demb.Read = True
                ' Payment rows are filtered on column 0 as the date. Column 3 is the amount summed
                ' into totalamntpaid, and columns 1 and 2 form the slip number.
                If (TORVAVIK.CheckGreaterMonth(Datfrom.Text, demb.GetString(0)) And TORVAVIK.CheckGreaterMonth(demb.GetString(0), Datto.Text)) Then
                    vWorkSheet.Cells(roww1, 2) = demb.GetString(0)
                    vWorkSheet.Cells(roww1, 3) = demb.GetString(5)
                    vWorkSheet.Cells(roww1, 4) = demb.GetString(1) & "-" & demb.GetString(2)
                    vWorkSheet.Cells(roww1, 6) = demb.GetString(3)
                    totalamntpaid = totalamntpaid + demb.GetString(3)
                    roww1 = roww1 + 1
                End If
            End While
            demb.Close()
            If totalamntpaid = 0 Then
                vWorkSheet.Cells(roww1, 3) = "No Payments."
            Else
                vWorkSheet.Cells(roww1, 4) = "Total "
                vWorkSheet.Cells(roww1, 6) = totalamntpaid
            End If
            vWorkSheet.Cells(pctotqnty, 5) = "Penalty"
            vWorkSheet.Cells(pctotqnty, 6) = "Paid"
            vWorkSheet.Cells(pctotqnty, 7) = "Balance"
            pctotqnty = pctotqnty + 1
            vWorkSheet.Cells(pctotqnty, 5) = totalothercost
            vWorkSheet.Cells(pctotqnty, 6) = totalamntpaid
            ' Balance is amount minus penalty and paid, for example 810 - (50 + 500) = 260.
            vWorkSheet.Cells(pctotqnty, 7) = totalamnt - (totalothercost + totalamntpaid)
        End If

        vAppExcel.Application.Visible = True

        Try
            ' The file name joins the last selected slip with a d_M_yyyy H_m_s timestamp. A save
            ' failure is ignored, and the filled sheet stays open in Excel.
            vWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_Report\ ordertally-" & slip & "_" & Format(DateTime.Now, "d_M_yyyy H_m_s"))
        Catch ex As Exception
        End Try

        ' The application, workbook and sheet references are handed to releaseObject once filling
        ' and saving are done.
        releaseObject(vAppExcel)
        releaseObject(vWorkBook)
        releaseObject(vWorkSheet)

    End Function

End Class
