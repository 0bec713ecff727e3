' Fills an Excel invoice template from the MySQL packing tables, and handles the form controls
' that pick a packing list and check optional insurance, freight and discount amounts. Selecting a
' row in ListView2 stores the packing list, invoice, buyer and order values in form fields, and
' new_invoice and lod_buyer_data read those fields, so a selection must come first. new_invoice
' opens the template and writes header cells, bale and carpet ranges, and one row per quality and
' design with its area and rate, then writes totals and saves the workbook. lod_buyer_data copies
' one buyer's template row into the string fields declared at the top of the class. The button
' handler checks the amount boxes before calling qualty_design_Siz.
Imports MySql.Data.MySqlClient
Imports System.Text
Imports dbBR.DBENGINE
Imports System.ComponentModel
Imports Microsoft.Office.Interop
Imports excel = Microsoft.Office.Interop.Excel
Imports FIS = TORVAVIK.components

Partial Public Class Invice_new
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These header strings are set only by lod_buyer_data, from columns 1 to 17 of the buyer's
    ''' BuyerTemplates row, and each keeps its last value until the next load.
    ''' </summary>
    Dim txtExporter As String
    Dim txtBuyerIfOther As String
    Dim txtConsignee As String
    Dim txtExporterRef As String
    Dim txtNotifyAddress As String
    Dim txtPreCarriageBy As String
    Dim txtPlaceOfReceipt As String
    Dim txtCountryOfOrgin As String
    Dim txtCountryOfFinal As String
    Dim txtvesselfilghtno As String
    Dim txtportofloading As String
    Dim txtportofdischarge As String
    Dim txtfinaldestination As String
    Dim txtTermOfPayment As String
    Dim txtMarksNo As String
    Dim txtKindsOfPackage As String
    Dim txtDescriptionOfGoods As String
    ''' <summary>
    ''' Taken from the third column of the selected ListView2 row, and used as the key for the
    ''' BuyerTemplates lookup.
    ''' </summary>
    Dim buyer_code As String
    ''' <summary>
    ''' Taken from the fourth column of the selected row; new_invoice writes it to row 5, column 6
    ''' of the sheet.
    ''' </summary>
    Dim odrno_dat As String
    Dim indexes As ListView.SelectedIndexCollection

    ''' <summary>
    ''' Every query runs on the shared connection con, one reader at a time. Each reader is closed
    ''' before the next command executes, because a MySQL connection allows only one open reader.
    ''' The function returns no value.
    ''' </summary>
    Public Function new_invoice()
        Dim cmd As New MySqlCommand
        Dim cmd1 As New MySqlCommand
        Dim dr_m2 As MySqlDataReader

        Dim xlApp As New excel.Application
        Dim xlWorkBook As excel.Workbook
        Dim xlWorkSheet As excel.Worksheet
        ' The template path is relative to the program's startup folder. Excel is made visible at
        ' once, so the user sees the cells fill.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Invoice_2.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")
        xlApp.Visible = True
        Dim quer As String


        ' If several packinginfo rows match, each one overwrites the same cells and the last row
        ' read wins.
        quer = "select * from packinginfo where PackingListNo=@PackingListNo"
        cmd = New MySqlCommand(quer, con)
        cmd.Parameters.AddWithValue("@PackingListNo", Me.Pac_No)
        dr_m2 = cmd.ExecuteReader

        Try
        While dr_m2.Read

            xlWorkSheet.Cells(3, 5) = Me.Inv_No
            xlWorkSheet.Cells(5, 6) = Me.odrno_dat
            xlWorkSheet.Cells(7, 6) = dr_m2.GetString(5)
            ' A multiline TextBox splits a stored block of text into lines. Line n goes to row
            ' 9+n, so a three-line value fills rows 9 to 11.
            Dim txt As New TextBox
            Dim li As Integer
            txt.Multiline = True
            txt.Text = dr_m2.GetString(4)
            For li = 0 To txt.Lines.Length - 1
                xlWorkSheet.Cells(9 + li, 2) = txt.Lines(li).ToString
            Next

            txt.Text = dr_m2.GetString(3)
            For li = 0 To txt.Lines.Length - 1
                xlWorkSheet.Cells(9 + li, 6) = txt.Lines(li).ToString
            Next


            xlWorkSheet.Cells(15, 6) = dr_m2.GetString(9)
            xlWorkSheet.Cells(15, 8) = dr_m2.GetString(14)

            xlWorkSheet.Cells(20, 1) = dr_m2.GetString(7)
            xlWorkSheet.Cells(20, 3) = dr_m2.GetString(8)

            xlWorkSheet.Cells(22, 1) = dr_m2.GetString(11)
            xlWorkSheet.Cells(22, 3) = dr_m2.GetString(12)
            xlWorkSheet.Cells(22, 6) = dr_m2.GetString(11)

            xlWorkSheet.Cells(24, 1) = dr_m2.GetString(13)
            xlWorkSheet.Cells(24, 3) = dr_m2.GetString(14)


            ' Columns 16 to 18 are written side by side from row 27 down, with each line of a
            ' value one row lower.
            txt.Text = dr_m2.GetString(16)
            For li = 0 To txt.Lines.Length - 1
                xlWorkSheet.Cells(27 + li, 1) = txt.Lines(li).ToString
            Next

            txt.Text = dr_m2.GetString(17)
            For li = 0 To txt.Lines.Length - 1
                xlWorkSheet.Cells(27 + li, 2) = txt.Lines(li).ToString
            Next

            txt.Text = dr_m2.GetString(18)
            For li = 0 To txt.Lines.Length - 1
                xlWorkSheet.Cells(27 + li, 3) = txt.Lines(li).ToString
            Next

        End While


        Finally
            ' Finally closes the reader even when a cell write throws, so the next query can open
            ' its own reader.
            dr_m2.Close()
        End Try
        Dim bl As Integer
        Dim bl1 As Integer
        bl = 0

        ' The first row read is the first in BaleNo order and the last row read is the last, while
        ' i1 counts the distinct bales. For bales 4, 5 and 9, frmbal is 4, tobal is 9 and i1 is 3.
        quer = "select distinct(BaleNo) from packingdetail where PackingListNo=@PackingListNo order by  baleno"
        cmd = New MySqlCommand(quer, con)
        cmd.Parameters.AddWithValue("@PackingListNo", Me.Pac_No)
        dr_m2 = cmd.ExecuteReader

        Dim i2, i1 As Integer
        i2 = 0
        i1 = 0
        Dim frmbal, tobal As Integer
        Try
        While dr_m2.Read
            ' bl works as a first-row flag, so frmbal is set only once.
            If bl = 0 Then
                bl = bl + 1
                frmbal = dr_m2.GetString(0)
            End If

            i1 = i1 + 1
            tobal = dr_m2.GetString(0)
        End While
        Finally
            dr_m2.Close()
        End Try
        ' With no bale rows, frmbal and tobal keep their starting value of zero.
        xlWorkSheet.Cells(32, 1) = frmbal
        xlWorkSheet.Cells(34, 1) = tobal


        Dim i3 As Integer
        i3 = 0
        bl1 = 0
        Dim fromCaepetNo As String
        Dim toCarpetNo As String
        ' Uses the same first and last pattern as the bales, over carpet numbers, with bl1 as the
        ' flag.
        quer = "select distinct(CarpetNo) from packingdetail where PackingListNo=@PackingListNo order by  CarpetNo"
        cmd = New MySqlCommand(quer, con)
        cmd.Parameters.AddWithValue("@PackingListNo", Me.Pac_No)
        dr_m2 = cmd.ExecuteReader
        While dr_m2.Read
            If bl1 = 0 Then
                bl1 = bl1 + 1
                fromCaepetNo = dr_m2.GetString(0)

            End If
            toCarpetNo = dr_m2.GetString(0)
        End While
        dr_m2.Close()
        xlWorkSheet.Cells(36, 1) = fromCaepetNo
        xlWorkSheet.Cells(38, 1) = toCarpetNo


        i2 = 0

        ' Only counts the packingdetail rows for this packing list; i3 ends as that count and is
        ' written to the totals block.
        quer = "select * from packingdetail where PackingListNo=@PackingListNo"
        cmd = New MySqlCommand(quer, con)
        cmd.Parameters.AddWithValue("@PackingListNo", Me.Pac_No)
        dr_m2 = cmd.ExecuteReader
        While dr_m2.Read
            i3 = i3 + 1
        End While
        dr_m2.Close()

        Dim itt1(2000) As String
        Dim itt2(2000) As String
        Dim itemCount As Integer
        itemCount = 0
        Dim totSqmt As Decimal
        totSqmt = 0
        Dim tqty As Decimal
        tqty = 0
        Dim j As Integer
        j = 0

        Dim we As Integer
        Dim i As Integer
        Dim unit As String
        we = 0
        i = 0


        Dim totQIQty As Decimal
        totQIQty = 0

        ' Line items are built in two steps: first the distinct qualities, then the distinct
        ' designs for each quality.
        quer = "select distinct(quality) from packingdetail where packingListNo=@PackingListNo"
        cmd = New MySqlCommand(quer, con)
        cmd.Parameters.AddWithValue("@PackingListNo", Me.Pac_No)
        dr_m2 = cmd.ExecuteReader
        Dim List As New List(Of String)()
        Dim list1 As New List(Of String)()
        Dim list2 As New List(Of String)()
        Dim list3 As New List(Of String)()
        Dim listIquty As New List(Of String)()
        While dr_m2.Read
            List.Add(dr_m2.GetString(0))
        End While
        dr_m2.Close()

        For i = 0 To List.Count - 1
            quer = "select distinct(design) from packingdetail where packinglistno=@PackingListNo and quality=@Quality"
            cmd = New MySqlCommand(quer, con)
            cmd.Parameters.AddWithValue("@PackingListNo", Me.Pac_No)
            cmd.Parameters.AddWithValue("@Quality", List(i))
            Dim dr1 As MySqlDataReader
            dr1 = cmd.ExecuteReader
            While dr1.Read
                ' The quality is repeated once per design so that list1 stays aligned with list2.
                ' Quality A with designs X and Y gives list1 = A, A and list2 = X, Y.
                list1.Add(List(i))
                list2.Add(dr1.GetString(0))
            End While
            dr1.Close()
        Next

        Dim list4 As New List(Of String)()
        Dim sumTqty As Decimal
        sumTqty = 0
        Dim tiqty As Decimal
        Dim totiqty As Integer
        tiqty = 0
        totiqty = 0

        ' Writes one invoice row per quality and design pair. Rows start at 33, so pair k lands on
        ' row 33+k.
        For i = 0 To list1.Count - 1
            Dim totQty As Decimal
            totQty = 0


            Dim selectIqty As Short
            Dim unit1 As String
            selectIqty = 0
            unit1 = ""
            quer = "select * from packingdetail where packinglistno=@PackingListNo and quality=@Quality and design=@Design"
            cmd = New MySqlCommand(quer, con)
            cmd.Parameters.AddWithValue("@PackingListNo", Me.Pac_No)
            cmd.Parameters.AddWithValue("@Quality", list1(i))
            cmd.Parameters.AddWithValue("@Design", list2(i))
            dr_m2 = cmd.ExecuteReader
            selectIqty = 0
            While dr_m2.Read

                ' A unit code of M maps to Meter; any other code is treated as Feet.
                unit = dr_m2.GetString(6)
                If unit = "M" Then
                    unit = "Meter"
                Else
                    unit = "Feet"
                End If

                unit1 = dr_m2.GetString(4)
                ' calculateArea gets column 4 and the unit, and its result is read back from
                ' FIS.cAREA, so the area comes through that shared member and not through a return
                ' value.
                Call FIS.calculateArea(unit1, unit)
                totQty = totQty + FIS.cAREA
                ' selectIqty counts the pieces for this pair; as a Short it can hold at most
                ' 32767.
                selectIqty = selectIqty + 1

            End While
            dr_m2.Close()
            ' listIquty and list4 are filled in list1 order, and the rate loop below reads list4
            ' by the same index.
            listIquty.Add(selectIqty)
            sumTqty = sumTqty + totQty
            ' totIQty and totiqty are the same variable, because Visual Basic ignores case in
            ' names.
            totIQty = totIQty + selectIqty
            xlWorkSheet.Cells(33 + i, 2) = selectIqty
            xlWorkSheet.Cells(33 + i, 3) = list1(i) & " " & list2(i)
            xlWorkSheet.Cells(33 + i, 7) = totQty
            'unit wise summin of total area
            list4.Add(totQty)
            totQty = 0

        Next

        ' After the For loop ends, i equals list1.Count, so the totals go on the row just below
        ' the last item. With three pairs, the items fill rows 33 to 35 and the totals go on row
        ' 36.
        xlWorkSheet.Cells(33 + i, 7) = sumTqty
        xlWorkSheet.Cells(33 + i, 2) = totIQty
        Dim rate As Decimal
        Dim totalrate As Decimal
        rate = 0
        totalrate = 0

        For i = 0 To list1.Count - 1

            ' Rates are looked up by quality and design only. If several rows match, the last one
            ' read wins. If no row matches or the read fails, the rate stays at 0.
            quer = "select rate from buyerrate where quality=@Quality and design=@Design"
            cmd = New MySqlCommand(quer, con)
            cmd.Parameters.AddWithValue("@Quality", list1(i))
            cmd.Parameters.AddWithValue("@Design", list2(i))
            dr_m2 = cmd.ExecuteReader
            rate = 0.0
            Try
                While dr_m2.Read
                    rate = dr_m2.GetValue(0)
                End While

            Catch ex As Exception
                rate = 0.0
            End Try
            dr_m2.Close()
            xlWorkSheet.Cells(33 + i, 8) = rate
            ' The amount is the rate times the pair's area from list4. For example, a rate of 12.5
            ' on an area of 20 gives 250.00.
            xlWorkSheet.Cells(33 + i, 9) = Format(Convert.ToDouble(rate) * list4(i), "0.00")
            totalrate = totalrate + (Convert.ToDouble(rate) * list4(i))

        Next
        ' Format rounds the grand total to two places before it is written to the sheet and passed
        ' to TextNumber.
        totalrate = Format(totalrate, "0.00")
        xlWorkSheet.Cells(47, 9) = totalrate
        Dim est As String
        est = CStr(totalrate)
        Dim esti As String
        esti = TextNumber(est)
        ' The totals block holds the distinct bale count, the packingdetail row count, the total
        ' area and the text of the two text boxes.
        xlWorkSheet.Cells(42, 4) = i1
        xlWorkSheet.Cells(43, 4) = i3
        xlWorkSheet.Cells(44, 4) = sumTqty
        xlWorkSheet.Cells(45, 4) = TextBox8.Text
        xlWorkSheet.Cells(46, 4) = TextBox7.Text
        xlWorkSheet.Cells(48, 2) = esti

        Try
            ' The file name carries the current day in d_M_yyyy form, so every invoice saved on
            ' the same day targets the same name. If that save fails, a fixed fallback name is
            ' tried, and a second failure is ignored.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice\_" & Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception
            Try
                xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Invoice\ inv2_A ")
            Catch exx As Exception
            End Try
        End Try


        xlApp.Visible = True
        ' Releases this code's Excel COM references. Quit is never called, so Excel stays open and
        ' visible for the user.
        releaseObject(xlApp)
        releaseObject(xlWorkBook)
        releaseObject(xlWorkSheet)
    End Function
    ''' <summary>
    ''' Any error from the release is swallowed, and GC.Collect runs in every case.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    ''' <summary>
    ''' Ticking the box shows the discount pair of boxes and resets the amount to 0. Unticking hides
    ''' them but keeps their text, which Button4 still checks if it is not empty.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            TextBox1.Visible = True
            TextBox6.Visible = True
            TextBox1.Text = 0
        Else
            TextBox1.Visible = False
            TextBox6.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Does the same for the freight boxes.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked Then
            TextBox5.Visible = True
            TextBox2.Visible = True
            TextBox2.Text = 0
        Else
            TextBox5.Visible = False
            TextBox2.Visible = False
        End If
    End Sub
    ''' <summary>
    ''' Does the same for the insurance boxes.
    ''' </summary>
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked Then
            TextBox4.Visible = True
            TextBox3.Visible = True
            TextBox3.Text = 0
        Else
            TextBox4.Visible = False
            TextBox3.Visible = False

        End If
    End Sub



    ''' <summary>
    ''' Closes the options panel without building anything.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Panel1.Visible = False
    End Sub

    ''' <summary>
    ''' Needs a packing list selection first, because Pac_No is emptied when ListView2 has no
    ''' selection.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        If Me.Pac_No = "" Then
            MsgBox("Please select Invoice No in the List")
            Exit Sub
        End If

        ' An empty box passes unless ticked. A value that is not numeric clears the box and stops
        ' before the invoice is built.
        If Not TextBox3.Text = "" Or CheckBox3.Checked Then

            If Not IsNumeric(TextBox3.Text) Then
                MsgBox("Insurance Amount Should be in Numerics Only")
                TextBox3.Text = ""

                Exit Sub
            End If
        End If
        ' Freight gets the same check, then discount, and the first box that fails stops the
        ' handler.
        If Not TextBox2.Text = "" Or CheckBox2.Checked Then
            If Not IsNumeric(TextBox2.Text) Then
                MsgBox("Freight Amount Should be in Numerics Only")
                TextBox2.Text = ""

                Exit Sub
            End If
        End If
        If Not TextBox1.Text = "" Or CheckBox1.Checked Then
            If Not IsNumeric(TextBox1.Text) Then
                MsgBox("Discount Amount Should be in Numerics Only")
                TextBox1.Text = ""

                Exit Sub
            End If
        End If


        ' Reached only when every ticked or filled amount box holds a numeric value.
        qualty_design_Siz()

        Panel1.Visible = False
    End Sub
    ''' <summary>
    ''' Reads the buyer's BuyerTemplates row, found by buyer_code, into the header fields. If no row
    ''' is found, a message is shown and the fields keep their earlier values. Any read error is
    ''' swallowed, and Finally closes the reader on every path.
    ''' </summary>
    Public Function lod_buyer_data()


        Dim quer As String
        quer = "select * from BuyerTemplates where Buyercode=@Buyercode"
        Dim cmd As New MySqlCommand(quer, con)
        cmd.Parameters.AddWithValue("@Buyercode", Me.buyer_code)
        Dim dr_data As MySqlDataReader
        dr_data = cmd.ExecuteReader
        Try
            If dr_data.HasRows Then
                While dr_data.Read
                    txtExporter = dr_data.GetString(1)
                    txtBuyerIfOther = dr_data.GetString(2)
                    txtConsignee = dr_data.GetString(3)
                    txtExporterRef = dr_data.GetString(4)
                    txtNotifyAddress = dr_data.GetString(5)
                    txtPreCarriageBy = dr_data.GetString(6)
                    txtPlaceOfReceipt = dr_data.GetString(7)
                    txtCountryOfOrgin = dr_data.GetString(8)
                    txtCountryOfFinal = dr_data.GetString(9)
                    txtvesselfilghtno = dr_data.GetString(10)
                    txtportofloading = dr_data.GetString(11)
                    txtportofdischarge = dr_data.GetString(12)
                    txtfinaldestination = dr_data.GetString(13)
                    txtTermOfPayment = dr_data.GetString(14)
                    txtMarksNo = dr_data.GetString(15)
                    txtKindsOfPackage = dr_data.GetString(16)
                    txtDescriptionOfGoods = dr_data.GetString(17)

                End While
                dr_data.Close()
            Else
                MsgBox("Buyer Detail is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
            End If
        Catch ey As Exception
        Finally
            dr_data.Close()
        End Try
    End Function
    ''' <summary>
    ''' A double-click opens the options panel with every amount box hidden, set to 0 and unticked,
    ''' so each invoice starts from the same state.
    ''' </summary>
    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        Panel1.Visible = True
        Panel15.Visible = False
        TextBox1.Visible = False
        TextBox2.Visible = False
        TextBox3.Visible = False
        TextBox6.Visible = False
        TextBox5.Visible = False
        TextBox4.Visible = False
        TextBox1.Text = 0
        TextBox2.Text = 0
        TextBox3.Text = 0
        CheckBox4.Checked = False
        CheckBox3.Checked = False
        CheckBox2.Checked = False
        CheckBox1.Checked = False

    End Sub
    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        Dim index As Integer = 0
        indexes = ListView2.SelectedIndices
        ' The empty loop leaves index at the last selected item. When the selection is cleared the
        ' packing list number is emptied, so the export asks for a selection.
        If indexes.Count = 0 Then
            Me.Pac_No = ""
            Exit Sub
        End If
        For Each index In indexes
        Next
        ' Columns 0 to 3 of the row give, in order, Pac_No, Inv_No, buyer_code and odrno_dat; here
        ' they are read in the order buyer_code, Pac_No, Inv_No, odrno_dat.
        Me.buyer_code = ListView2.Items(index).SubItems(2).Text
        Me.Pac_No = ListView2.Items(index).SubItems(0).Text
        Me.Inv_No = ListView2.Items(index).SubItems(1).Text
        Me.odrno_dat = ListView2.Items(index).SubItems(3).Text
    End Sub

End Class
