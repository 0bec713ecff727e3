' Builds a report that compares the quantities ordered for each material in placematorder with the
' quantities received in purchasematerial, and can export that list to an Excel template. On load,
' lod_chalan fills the three filter combo boxes using the shared connection con. Button1 runs
' lod_data, which keeps only the order dates inside the Datfrom–Datto range, sorts them with
' CheckGreaterMonth and adds one ListView row per order line. Its inner queries use a second
' connection, con1, because con still has the outer reader open and a MySql connection allows only
' one open reader at a time. printOrderPurchase reads the ListView by fixed sub-item index, so the
' column order built in lod_data and the order read in the export must stay in step.
Imports MySql.Data.MySqlClient
Imports Microsoft.Office.Interop
Imports System.Data.OleDb
Public Class MATERIAL_ODR_PUR_REPRT

    Private Sub MATERIAL_ODR_PUR_REPRT_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lod_chalan()
    End Sub
    ''' <summary>
    ''' Fills three drop-downs and their auto-complete sources, one query after another on con. Each
    ''' reader has to be closed before the next ExecuteReader on the same connection. GetString
    ''' throws on a NULL value, and that exception silently ends the loop for that list.
    ''' </summary>
    Function lod_chalan()
        ComboBox2.Items.Clear()
        Dim str As String = "select distinct(slipno) from placematorder "
        Dim cmd As New MySqlCommand(str, con)
        Dim rd As MySqlDataReader = cmd.ExecuteReader
        Try
            While rd.Read
                ComboBox2.Items.Add(rd.GetString(0))
                ComboBox2.AutoCompleteCustomSource.Add(rd.GetString(0))
            End While
            rd.Close()
        Catch ex As Exception
        Finally
            ' On an error path this is the only close of the reader, and it frees con for the next
            ' query.
            rd.Close()
        End Try
        ComboBox3.Items.Clear()
        Dim str5 As String = "select distinct(osno) from placematorder "
        Dim cmd3 As New MySqlCommand(str5, con)
        Dim rd3 As MySqlDataReader = cmd3.ExecuteReader
        Try
            While rd3.Read
                ComboBox3.Items.Add(rd3.GetString(0))
                ComboBox3.AutoCompleteCustomSource.Add(rd3.GetString(0))
            End While
            rd3.Close()
        Catch ex As Exception
        Finally
            rd3.Close()
        End Try
        ComboBox1.Items.Clear()
        Dim str1 As String = "select distinct(id) from placematorder "
        Dim cmd1 As New MySqlCommand(str1, con)
        Dim rd1 As MySqlDataReader = cmd1.ExecuteReader
        Try
            While rd1.Read
                ComboBox1.Items.Add(rd1.GetString(0))
                ComboBox1.AutoCompleteCustomSource.Add(rd1.GetString(0))
            End While
            rd1.Close()
        Catch ex As Exception
        Finally
            rd1.Close()
        End Try
    End Function
    ''' <summary>
    ''' Rebuilds ListView1 from scratch. It collects the order dates that pass the range check,
    ''' sorts them, then for each date adds every matching order line with its summed ordered
    ''' quantity and the matching purchase totals.
    ''' </summary>
    Function lod_data()
        Dim cmd As New MySqlCommand
        Dim ctr As Boolean = False
        ListView1.Items.Clear()
        Dim dt1 As Integer
        Dim lv1 As Integer
        Dim orderyear As String
        Dim strr As String
        Dim lst As New List(Of String)
        ' Only one filter is applied, in priority order: challan (ComboBox2), then id (ComboBox1),
        ' then osno (ComboBox3). For example, if both ComboBox2 and ComboBox3 are filled, the osno
        ' value is ignored.
        If ComboBox2.Text <> "" Then
            strr = "select distinct(odate) from placematorder where slipno=@slipno order by odate"
        ElseIf ComboBox1.Text <> "" Then
            strr = "select distinct(odate) from placematorder where id=@id order by odate"
        ElseIf ComboBox3.Text <> "" Then
            strr = "select distinct(odate) from placematorder where osno=@osno order by odate"
        Else
            strr = "select distinct(odate) from placematorder order by odate"
        End If

        Dim cmds As New MySqlCommand(strr, con)
        ' All three parameters are bound every time. The chosen SQL references at most one of
        ' them.
        cmds.Parameters.AddWithValue("@slipno", ComboBox2.Text)
        cmds.Parameters.AddWithValue("@id", ComboBox1.Text)
        cmds.Parameters.AddWithValue("@osno", ComboBox3.Text)
        Dim rds As MySqlDataReader = cmds.ExecuteReader
        While rds.Read
            orderyear = rds.GetString(0)
            ' A date is kept only when CheckGreaterMonth returns True for both the pair (from,
            ' date) and the pair (date, to). Dates that fail either check are dropped.
            If CheckGreaterMonth(Datfrom.Text, orderyear) = True And CheckGreaterMonth(orderyear, Datto.Text) = True Then
                lst.Add(rds.GetString(0))
            Else
                Continue While
            End If
        End While
        rds.Close()
        ' Bubble sort that swaps neighbours whenever CheckGreaterMonth(earlier, later) is not
        ' True. With three dates, pass 1 compares pairs (0,1) and (1,2), and pass 2 compares only
        ' (0,1). Lists of zero or one date skip the loop.
        For lv1 = 1 To lst.Count - 1
            For dt1 = 1 To lst.Count - lv1
                If CheckGreaterMonth(lst(dt1 - 1), lst(dt1)) = True Then
                    Continue For
                Else
                    Dim temp As String = lst(dt1)
                    lst(dt1) = lst(dt1 - 1)
                    lst(dt1 - 1) = temp
                End If
            Next
        Next

        ' lv1 is reused from here on as the index of the ListView row being filled.
        lv1 = 0
        dt1 = 0
        Dim idx As Integer
        For idx = 0 To lst.Count - 1
            If ComboBox2.Text <> "" Then
                strr = "select * from placematorder where slipno=@slipno and odate=@odate order by id"
            ElseIf ComboBox1.Text <> "" Then
                strr = "select * from placematorder where id=@id and odate=@odate order by id"
            ElseIf ComboBox3.Text <> "" Then
                strr = "select * from placematorder where osno=@osno and odate=@odate order by id"
            Else
                strr = "select * from placematorder where odate=@odate  order by id"
            End If

            Dim cmd1 As New MySqlCommand(strr, con)
            cmd1.Parameters.AddWithValue("@slipno", ComboBox2.Text)
            cmd1.Parameters.AddWithValue("@id", ComboBox1.Text)
            cmd1.Parameters.AddWithValue("@osno", ComboBox3.Text)
            cmd1.Parameters.AddWithValue("@odate", lst(idx))
            Dim rd1 As MySqlDataReader = cmd1.ExecuteReader
            Dim singleq As Decimal
            Dim quantityf As Decimal = 0
            Try
                While rd1.Read
                    quantityf = 0
                    ' And binds tighter than Or, so this condition reduces to ComboBox2 being
                    ' empty. For example, ComboBox1 = "A" with ComboBox2 = "" is True. In that
                    ' case column 0 of each row is range-checked again, and rows outside the range
                    ' are skipped.
                    If ComboBox1.Text <> "" And ComboBox2.Text = "" Or ComboBox2.Text = "" And ComboBox1.Text = "" Then
                        If CheckGreaterMonth(Datfrom.Text, rd1.GetValue(0)) = True And CheckGreaterMonth(rd1.GetValue(0), Datto.Text) = True Then
                        Else
                            Continue While
                        End If
                    End If
                    Try
                        ' con1 may still be open from an earlier pass, so it is closed first, with
                        ' any error ignored, so that Open does not fail.
                        con1.Close()
                    Catch ex As Exception

                    End Try
                    con1.Open()
                    ' The quantity query matches the current row on material, submaterial, lotno
                    ' and date, plus the active filter. The other key columns come from the row
                    ' itself (columns 1, 2 and 3).
                    If ComboBox2.Text <> "" Then
                        strr = "select qunatity from placematorder where slipno=@slipno and material=@material and submaterial=@submaterial and id=@rowid and lotno=@lotno and odate=@odate"

                    ElseIf ComboBox1.Text <> "" Then
                        strr = "select qunatity from placematorder where id=@id and material=@material and submaterial=@submaterial and slipno=@rowslipno and lotno=@lotno and odate=@odate"

                    ElseIf ComboBox3.Text <> "" Then
                        strr = "select qunatity from placematorder where osno=@osno and material=@material and submaterial=@submaterial and lotno=@lotno and odate=@odate"

                    Else
                        strr = "select qunatity from placematorder where material=@material and submaterial=@submaterial and id=@rowid and osno=@rowosno and slipno=@rowslipno and lotno=@lotno and odate=@odate"


                    End If
                    Dim cmr1 As New MySqlCommand(strr, con1)
                    cmr1.Parameters.AddWithValue("@slipno", ComboBox2.Text)
                    cmr1.Parameters.AddWithValue("@id", ComboBox1.Text)
                    cmr1.Parameters.AddWithValue("@osno", ComboBox3.Text)
                    cmr1.Parameters.AddWithValue("@material", rd1.GetString(4))
                    cmr1.Parameters.AddWithValue("@submaterial", rd1.GetString(5))
                    cmr1.Parameters.AddWithValue("@rowslipno", rd1.GetString(1))
                    cmr1.Parameters.AddWithValue("@rowid", rd1.GetString(2))
                    cmr1.Parameters.AddWithValue("@rowosno", rd1.GetString(3))
                    cmr1.Parameters.AddWithValue("@lotno", rd1.GetString(6))
                    cmr1.Parameters.AddWithValue("@odate", lst(idx))
                    Dim rdr1 As MySqlDataReader = cmr1.ExecuteReader
                    While rdr1.Read
                        ' Every matching quantity is added up, so repeated order lines for the
                        ' same key combine into one ordered total.
                        quantityf = quantityf + CDbl(rdr1.GetString(0))
                    End While
                    rdr1.Close()
                    con1.Close()

                    ' Row layout: column 0, id, slipno, material, submaterial, lotno, then the
                    ' ordered quantity with three decimals. These are sub-items 0 to 6 that the
                    ' export reads.
                    ListView1.Items.Add(rd1.GetString(0))
                    ListView1.Items(lv1).SubItems.Add(rd1.GetString(2))
                    ListView1.Items(lv1).SubItems.Add(rd1.GetString(1))
                    ListView1.Items(lv1).SubItems.Add(rd1.GetString(4))
                    ListView1.Items(lv1).SubItems.Add(rd1.GetString(5))
                    ListView1.Items(lv1).SubItems.Add(rd1.GetString(6))
                    ListView1.Items(lv1).SubItems.Add(Format(quantityf, "0.000"))

                    Dim x As Double = Convert.ToDouble(quantityf)

                    con1.Open()
                    ' DISTINCT applies to the whole select list, not just quantity, so purchase
                    ' rows that are identical in all four columns count only once in the received
                    ' total.
                    strr = "select distinct(quantity),dat,chno,orderno from purchasematerial where  material=@material and submaterial=@submaterial and orderno=@orderno"

                    Dim cmr As New MySqlCommand(strr, con1)
                    cmr.Parameters.AddWithValue("@material", rd1.GetString(4))
                    cmr.Parameters.AddWithValue("@submaterial", rd1.GetString(5))
                    cmr.Parameters.AddWithValue("@orderno", rd1.GetString(3))
                    Dim rdr As MySqlDataReader = cmr.ExecuteReader
                    Dim y As Double = 0
                    singleq = 0
                    Dim recFound As Boolean = False
                    Dim recDat As String = ""
                    Dim recChno As String = ""
                    Dim recOrderno As String = ""
                    ' y sums every matching received quantity. dat, chno and orderno keep only the
                    ' values from the last row read.
                    While rdr.Read
                        y = y + rdr.GetValue(0)
                        recDat = rdr.GetValue(1).ToString()
                        recChno = rdr.GetValue(2).ToString()
                        recOrderno = rdr.GetValue(3).ToString()
                        recFound = True
                    End While
                    If recFound Then
                        ListView1.Items(lv1).SubItems.Add(recDat)
                        ListView1.Items(lv1).SubItems.Add(recChno)
                        ListView1.Items(lv1).SubItems.Add(recOrderno)
                        ListView1.Items(lv1).SubItems.Add(Format(y, "0.000"))
                        ' Pending is ordered minus received. For example, 10.000 ordered with
                        ' receipts of 4 and 3.5 gives 7.500 received and 2.500 pending.
                        ListView1.Items(lv1).SubItems.Add(Format(x - y, "0.000"))
                    Else
                        ' With no purchase found, received is shown as "0" and pending equals the
                        ' full ordered quantity. "0" still parses as a number for the export
                        ' totals.
                        ListView1.Items(lv1).SubItems.Add("-")
                        ListView1.Items(lv1).SubItems.Add("-")
                        ListView1.Items(lv1).SubItems.Add("-")
                        ListView1.Items(lv1).SubItems.Add("0")
                        ListView1.Items(lv1).SubItems.Add(Format(x, "0.000"))
                    End If
                    ' Sub-items 12 and 13 hold row columns 3 and 8, which complete the 14 columns
                    ' the export expects.
                    ListView1.Items(lv1).SubItems.Add(rd1.GetString(3))
                    ListView1.Items(lv1).SubItems.Add(rd1.GetString(8))
                    rdr.Close()
                    con1.Close()
                    ' This only works because the list was cleared at the start and each row is
                    ' appended at the end, so lv1 always equals the index of the row just added.
                    lv1 = lv1 + 1
                End While
                rd1.Close()

                ListView1.Focus()
            Catch ex As Exception
            Finally
                ' An exception ends the rows of the current date without any message, and the loop
                ' carries on with the next date. This close frees con for that next query.
                rd1.Close()
            End Try
        Next

    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        lod_data()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Panel2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Panel2.Paint

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim cyc As Object
        cyc = ListView1.Items.Count
        ' The export reads sub-items by index, so an empty list stops here with a prompt before
        ' Excel is started.
        If cyc = 0 Then
            MsgBox("Please add data into the list...")
            Exit Sub
        End If
        printOrderPurchase()
    End Sub
    ''' <summary>
    ''' Opens the template workbook, writes the header cells and one sheet row per ListView row
    ''' starting at row 6, adds a totals row beneath, shows Excel and saves a copy. The return value
    ''' is never assigned.
    ''' </summary>
    Public Function printOrderPurchase() As Boolean
        Dim excl As New Excel.Application
        Dim exwb As Excel.Workbook
        Dim exsh As Excel.Worksheet
        ' The template path is relative to the application's startup folder, and the worksheet
        ' must be named "sheet1".
        exwb = excl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Print_OrderPurchase.xls")
        exsh = exwb.Worksheets("sheet1")
        exsh.Cells(1, 1) = CompanyNam
        exsh.Cells(3, 1) = "Date: from " & Datfrom.Text & " to " & Datto.Text & ""
        exsh.Cells(4, 1) = "Name: " & ComboBox1.Text & ""
        exsh.Cells(4, 4) = "Challan No: " & ComboBox2.Text & ""


        Dim count As Integer = ListView1.Items.Count
        Dim lv As Integer = 6
        Dim dt As Integer

        Dim onedt As Decimal
        Dim twodt As Decimal
        Dim threedt As Decimal
        ' Sheet columns 1 to 14 map in order to the item text and sub-items 1 to 13 as laid out in
        ' lod_data.
        For dt = 0 To count - 1
            exsh.Cells(lv, 1) = ListView1.Items(dt).Text
            exsh.Cells(lv, 2) = ListView1.Items(dt).SubItems(1).Text
            exsh.Cells(lv, 3) = ListView1.Items(dt).SubItems(2).Text
            exsh.Cells(lv, 4) = ListView1.Items(dt).SubItems(3).Text
            ' The leading apostrophe makes Excel keep submaterial and lot number as text instead
            ' of converting them to numbers.
            exsh.Cells(lv, 5) = "'" & ListView1.Items(dt).SubItems(4).Text
            exsh.Cells(lv, 6) = "'" & ListView1.Items(dt).SubItems(5).Text
            exsh.Cells(lv, 7) = ListView1.Items(dt).SubItems(6).Text
            ' onedt accumulates the ordered quantities. CDbl fails if a cell does not hold a
            ' number.
            onedt = onedt + CDbl(ListView1.Items(dt).SubItems(6).Text)
            exsh.Cells(lv, 8) = ListView1.Items(dt).SubItems(7).Text
            exsh.Cells(lv, 9) = ListView1.Items(dt).SubItems(8).Text
            exsh.Cells(lv, 10) = ListView1.Items(dt).SubItems(9).Text
            exsh.Cells(lv, 11) = ListView1.Items(dt).SubItems(10).Text
            ' threedt sums the received column and twodt sums the pending column.
            threedt = threedt + CDbl(ListView1.Items(dt).SubItems(10).Text)
            exsh.Cells(lv, 12) = ListView1.Items(dt).SubItems(11).Text
            twodt = twodt + CDbl(ListView1.Items(dt).SubItems(11).Text)
            exsh.Cells(lv, 13) = ListView1.Items(dt).SubItems(12).Text
            exsh.Cells(lv, 14) = ListView1.Items(dt).SubItems(13).Text
            lv = lv + 1

        Next

        ' The totals go on the row after the last data row. For example, three items fill rows 6
        ' to 8, so the totals land on row 9.
        exsh.Cells(lv, 5) = "Total: "
        exsh.Cells(lv, 7) = onedt
        exsh.Cells(lv, 11) = threedt
        exsh.Cells(lv, 12) = twodt


        excl.Application.Visible = True

        Try
            ' The file name carries day, month and four-digit year joined by underscores, so every
            ' export made on the same day targets the same name.
            exwb.SaveAs(Application.StartupPath & "\Common Files\XL_report\OrderPurchase_" & Format(DateTime.Now, "dd_MM_yyyy"))

            releaseObject(excl)
            releaseObject(exwb)
            releaseObject(exsh)

        Catch ex As Exception
            ' If the dated save fails, the workbook is saved under a fixed fallback name instead.
            exwb.SaveAs(Application.StartupPath & "\Common Files\XL_report\OrderPurchase_B")

            releaseObject(excl)
            releaseObject(exwb)
            releaseObject(exsh)

        End Try
    End Function
    ''' <summary>
    ''' Releases one COM reference so that Excel objects are not held by this process. The forced
    ''' collection in Finally runs whether or not the release succeeds.
    ''' </summary>
    Private Sub releaseObject(ByVal obj As Object)
        Try

            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)

            ' obj is passed ByVal, so this clears only the local copy and leaves the caller's
            ' variable untouched.
            obj = Nothing

        Catch ex As Exception

            obj = Nothing

        Finally

            GC.Collect()

        End Try

    End Sub
End Class
