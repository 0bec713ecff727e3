' Loads one packing list's header, marks and detail rows from MySQL into the form, then exports
' the loaded ListView rows into one of two Excel templates through Office interop.
' BackgroundWorker1_DoWork fills PackingList with a fixed sub-item layout, and both export
' routines read that layout back by index. Button5 reveals Panel14 only once the list has rows.
' Each export opens a template, writes cells, saves under a date-stamped name, shows Excel and
' passes its COM objects to releaseObject. Both exports read cAREA right after calling
' calculateArea for each row.
Imports System.Windows.Forms
Imports MySql.Data.MySqlClient

Partial Public Class PakingList
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        ' When raised on a worker thread, the handler re-invokes itself synchronously on the UI
        ' thread and returns, so every query and control update below runs on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Object, System.ComponentModel.DoWorkEventArgs)(AddressOf BackgroundWorker1_DoWork), sender, e)
            Return
        End If

        Dim SelQuery, lengthtype As String


        ' packingno is a form field, and only the first matching row is read. con is never opened
        ' or closed in this handler, so it must already be open.
        SelQuery = "select OrderSheetNo,OrderDate,PackingDate,LengthType,InvoiceNo from PackingGeneral where PackingListNo=@packingno"

        PackingList.Items.Clear()
        Dim cmd As New MySqlCommand(SelQuery, con)
        cmd.Parameters.AddWithValue("@packingno", packingno)
        Dim reader As MySqlDataReader

        reader = cmd.ExecuteReader()

        ' If a column is NULL, GetString throws. The exception is swallowed after the reader is
        ' closed, so lengthtype and any text boxes not yet set keep their earlier values.
        Try
            If reader.HasRows Then
                reader.Read()
                cmbOrderSheetNo.Items.Clear()
                cmbOrderSheetNo.Text = reader.GetString(0)
                ' This header value is copied into every detail row at sub-item 14 below.
                lengthtype = reader.GetString(3)
                txtPackingListno.Text = packingno
                txtInvoiceNo.Text = reader.GetString(4)
            End If
            reader.Close()
        Catch ex As Exception
            reader.Close()
        End Try

        SelQuery = "select MarksNo from PackingInfo where PackingListNo=@packingno"

        PackingList.Items.Clear()
        Dim cmd1 As New MySqlCommand(SelQuery, con)
        cmd1.Parameters.AddWithValue("@packingno", packingno)
        Dim reader1 As MySqlDataReader

        reader1 = cmd1.ExecuteReader()

        Try
            If reader1.HasRows Then
                reader1.Read()
                txtMarksNo.Text = reader1.GetString(0)
            End If
            reader1.Close()
        Catch ex As Exception
            reader1.Close()
        End Try


        ' Column positions matter here. Column 0 becomes the item text, columns 1 to 13 and 15
        ' become sub-items at the same index, and column 14 is replaced by the header's
        ' lengthtype, so SubItems(n) matches column n. The exports rely on sub-item 4 for size, 5
        ' for the carpet number, 10 and 11 for weights and 14 for the length type.
        SelQuery = "select * from PackingDetail where PackingListNo=@packingno"

        PackingList.Items.Clear()
        Dim cmd2 As New MySqlCommand(SelQuery, con)
        cmd2.Parameters.AddWithValue("@packingno", packingno)
        Dim reader2 As MySqlDataReader

        reader2 = cmd2.ExecuteReader()

        Try
            If reader2.HasRows Then
                While reader2.Read
                    Dim RowNo As Integer
                    RowNo = PackingList.Items.Count
                    PackingList.Items.Add(reader2.GetString(0))

                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(1))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(2))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(3))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(4))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(5))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(6))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(7))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(8))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(9))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(10))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(11))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(12))
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(13))
                    PackingList.Items(RowNo).SubItems.Add(lengthtype)
                    PackingList.Items(RowNo).SubItems.Add(reader2.GetString(15))

                End While
                reader2.Close()

            Else
                ' With no detail rows the list stays empty after the clears above, which also
                ' stops Button5 from opening Panel14.
                MsgBox("Packing Detail is NOT Available", MsgBoxStyle.Exclamation, "Data Not Found!")
            End If
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Error")
        Finally
            ' The Finally block closes reader2 on every path, including after an exception while
            ' rows were being added.
            reader2.Close()
        End Try

    End Sub
    ''' <summary>
    ''' GC.Collect in the Finally block runs whether or not the release succeeded. obj is passed
    ''' ByVal, so setting it to Nothing clears only this local copy.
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

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If PackingList.Items.Count = 0 Then
            MsgBox("Please Add Items In The List.", MsgBoxStyle.Information, "No Data")
            Return
        Else
            Panel14.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Fills the packinglist2.xls template with header text from the form and one sheet row per
    ''' ListView item, starting at row 10.
    ''' </summary>
    Public Function SendToExcel() As Boolean


        Dim XlApp As New Microsoft.Office.Interop.Excel.Application
        Dim XLBook As Microsoft.Office.Interop.Excel.Workbook = XlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\packinglist2.xls")
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = XLBook.Worksheets("sheet1")

        sheet.Cells(6, 1) = "INVOICE # : " & txtPackingListno.Text
        sheet.Cells(6, 7) = "MARKS : " & txtMarksNo.Text
        sheet.Cells(7, 1) = "Buyer Order No. & Date : " & cmbOrderSheetNo.Text & "  " & dtpOrderDate.Text
        sheet.Cells(5, 7) = "Date : " & dtpPackingDate.Text
        ' RadioButton1 switches column 2 between the carpet number in sub-item 5 and a running
        ' serial j that starts at 1.
        If RadioButton1.Checked Then
            sheet.Cells(8, 2) = "Carpet No"
        End If
        Dim i, j, Serial As Integer
        Serial = 0
        j = 1
        Dim lengthtype, carpetlength As String
        i = 10
        Dim row As Integer
        For row = 0 To PackingList.Items.Count - 1

            sheet.Cells(i, 1) = PackingList.Items(row).SubItems.Item(0).Text
            If RadioButton1.Checked Then
                sheet.Cells(i, 2) = PackingList.Items(row).SubItems.Item(5).Text
            Else
                sheet.Cells(i, 2) = j
            End If
            ' The leading apostrophe makes Excel keep the value as text, so it is not converted to
            ' a number or date.
            sheet.Cells(i, 3) = "'" & PackingList.Items(row).SubItems.Item(1).Text
            sheet.Cells(i, 4) = PackingList.Items(row).SubItems.Item(2).Text
            sheet.Cells(i, 5) = PackingList.Items(row).SubItems.Item(3).Text
            sheet.Cells(i, 6) = PackingList.Items(row).SubItems.Item(4).Text
            lengthtype = PackingList.Items(row).SubItems.Item(14).Text
            carpetlength = PackingList.Items(row).SubItems.Item(4).Text
            ' The length type code picks the unit: M for meter, F for feet, Y for yard. Any other
            ' code skips calculateArea, so cAREA keeps whatever it held before, for example the
            ' previous row's area.
            If lengthtype = "M" Then
                calculateArea(carpetlength, "Meter")
            ElseIf lengthtype = "F" Then
                calculateArea(carpetlength, "Feet")
            ElseIf lengthtype = "Y" Then
                calculateArea(carpetlength, "Yard")
            End If
            sheet.Cells(i, 7) = cAREA
            sheet.Cells(i, 8) = cmbOrderSheetNo.Text
            j = j + 1
            i = i + 1
        Next

        Try
            ' The file name uses day and month without leading zeros. If SaveAs throws, the
            ' workbook is saved again under the fixed name packingabc.
            XLBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "packing_" & Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception
            XLBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "packingabc")
        End Try

        ' Excel is made visible before the references are released, so the workbook stays open for
        ' the user.
        XlApp.Application.Visible = True
        releaseObject(XlApp)
        releaseObject(XLBook)
        releaseObject(sheet)

    End Function
    ''' <summary>
    ''' Fills the new_packinglist.xls template from row 15, then appends totals built from both the
    ''' ListView and fresh database queries.
    ''' </summary>
    Public Function new_pcknglist()
        Dim XlApp As New Microsoft.Office.Interop.Excel.Application
        Dim XLBook As Microsoft.Office.Interop.Excel.Workbook = XlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\new_packinglist.xls")
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = XLBook.Worksheets("sheet1")
        Dim tqnty As Decimal
        sheet.Cells(3, 2) = txtExporter.Text
        sheet.Cells(3, 5) = txtPackingListno.Text
        sheet.Cells(3, 7) = "DT : " & dtpPackingDate.Text
        sheet.Cells(5, 5) = "P.O.NO."
        sheet.Cells(5, 6) = cmbOrderSheetNo.Text & "  DT : " & dtpOrderDate.Text
        sheet.Cells(10, 1) = txtMarksNo.Text
        sheet.Cells(10, 2) = txtKindsOfPackage.Text
        sheet.Cells(10, 4) = txtDescriptionOfGoods.Text
        Dim i, j, Serial As Integer
        Serial = 0
        j = 1
        Dim lengthtype As String
        i = 15
        Dim row As Integer
        Dim sum_area As Decimal = 0.0
        Dim sum_ogw As Decimal = 0.0
        Dim sum_ong As Decimal = 0.0
        Dim tqnt As Integer = 0
        Dim reader As MySqlDataReader = Nothing

        Dim x As Integer
        Dim y As Decimal
        For row = 0 To PackingList.Items.Count - 1

            sheet.Cells(i, 1) = PackingList.Items(row).SubItems.Item(0).Text
            sheet.Cells(i, 2) = PackingList.Items(row).SubItems.Item(5).Text
            sheet.Cells(i, 3) = ""
            sheet.Cells(i, 4) = PackingList.Items(row).SubItems.Item(2).Text
            sheet.Cells(i, 5) = PackingList.Items(row).SubItems.Item(3).Text
            Dim carlength As String
            carlength = PackingList.Items(row).SubItems.Item(4).Text
            ' Splits the size string at X. For example, "5.3X8.2" gives y = 5.3 and tqnty = 8.2.
            ' Every character is checked, so the last X decides. With no X, y and tqnty keep the
            ' previous row's values because they are declared outside the loop.
            For x = 1 To carlength.Length
                If (Mid(carlength, x, 1) = "X" Or Mid(carlength, x, 1) = "x") Then
                    y = Mid(carlength, 1, x - 1)

                    tqnty = Mid(carlength, x + 1)

                End If
            Next

            Dim data As String
            Dim data2 As String
            ' The Decimal is turned into text and its point swapped for an apostrophe, so 5.3 is
            ' written as 5'3 when the culture's decimal separator is a point.
            data = Replace(y, ".", "'")
            data2 = Replace(tqnty, ".", "'")

            sheet.Cells(i, 6) = data
            sheet.Cells(i, 7) = data2

            lengthtype = PackingList.Items(row).SubItems.Item(14).Text

            If lengthtype = "M" Then
                calculateArea(carlength, "Meter")
            ElseIf lengthtype = "F" Then
                calculateArea(carlength, "Feet")
            ElseIf lengthtype = "Y" Then
                calculateArea(carlength, "Yard")
            End If
            sheet.Cells(i, 8) = cAREA

            sum_area = sum_area + cAREA

            j = j + 1
            i = i + 1

            ' Weight text that does not convert to a number is skipped silently, so each total
            ' covers only the rows with numeric weights.
            Try
                sum_ogw = sum_ogw + PackingList.Items(row).SubItems.Item(10).Text
            Catch ex As Exception
            End Try


            Try
                sum_ong = sum_ong + PackingList.Items(row).SubItems.Item(11).Text
            Catch ex As Exception
            End Try

            Serial = Serial + 1


        Next

        ' The piece total comes from the database rather than the list, summing quantity for the
        ' number in txtPackingListno. On error the partial sum is kept and the connection is
        ' closed. con1 is opened here, so it must be closed on entry.
        Try
            con1.Open()
            Dim sql_setup As String = "select quantity from packingdetail where packinglistno=@packinglistno"
            Dim cmd As New MySqlCommand(sql_setup, con1)
            cmd.Parameters.AddWithValue("@packinglistno", txtPackingListno.Text)
            reader = cmd.ExecuteReader()
            While reader.Read
                tqnt = tqnt + reader.GetString(0)
            End While
            reader.Close()
            con1.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            con1.Close()
        End Try

        Dim totlbls As Integer = 0

        Try
            con1.Open()
            ' Counting the rows of distinct BaleNo values gives the number of bales.
            Dim sql_setup As String = "select distinct(BaleNo) from packingdetail where packinglistno=@packinglistno"
            Dim cmd As New MySqlCommand(sql_setup, con1)
            cmd.Parameters.AddWithValue("@packinglistno", txtPackingListno.Text)
            reader = cmd.ExecuteReader()
            While reader.Read
                totlbls += 1
            End While
            reader.Close()
            con1.Close()
        Catch ex As Exception
            If reader IsNot Nothing Then reader.Close()
            con1.Close()
        End Try


        ' i already points one past the last item row, so this step leaves one blank row. With 3
        ' items in rows 15 to 17, the totals fill rows 19 to 23.
        i += 1
        sheet.Cells(i, 1) = "TOTAL NO. OF BALES"
        sheet.Cells(i, 4) = totlbls

        i += 1
        sheet.Cells(i, 1) = "TOTAL NO. OF PCS."
        sheet.Cells(i, 4) = tqnt

        i += 1
        sheet.Cells(i, 1) = "TOTAL SQ. FT AREA"
        sheet.Cells(i, 4) = sum_area

        i += 1
        sheet.Cells(i, 1) = "TOTAL NETT WT."
        sheet.Cells(i, 4) = sum_ong

        i += 1
        sheet.Cells(i, 1) = "TOTAL GROSS WT."
        sheet.Cells(i, 4) = sum_ogw

        ' The piece total is also written to row 10, column 8, beside the header block.
        sheet.Cells(10, 8) = tqnt

        ' A failed save is ignored here with no fallback name, and the workbook is still shown.
        Try
            XLBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\" & "packing_" & Format(Date.Now, "d_M_yyyy"))
        Catch ex As Exception

        End Try

        XlApp.Application.Visible = True
        releaseObject(XlApp)
        releaseObject(XLBook)
        releaseObject(sheet)

    End Function
End Class
