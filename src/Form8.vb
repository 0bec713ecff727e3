' Fills an Excel template with a packing and sheet report for the order number in txtodrno, then
' saves a timestamped copy. Button1_Click opens the template and writes header cells from
' packinginfo, reached through a PackingListNo found in packingdetail. It then writes one row per
' sheetdetails record from row 21, reading unit and date fields from ordersheet over the second
' connection con1. At form load, load_odr_no fills the order box, and releaseObject frees the
' Excel COM objects when the click handler ends.
Imports Microsoft.Office.Interop
Public Class Form8
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim xlApp As New Excel.Application
        Dim xlWorkBook As Excel.Workbook = Nothing
        Dim xlWorkSheet As Excel.Worksheet = Nothing
        Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Dim rdr1 As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
        ' The template is opened from a path under the startup folder, and SaveAs later writes to
        ' a new file, so the save leaves the template file unchanged.
        xlWorkBook = xlApp.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\export_report.xls")
        xlWorkSheet = xlWorkBook.Worksheets("sheet1")

        xlApp.Application.Visible = True
        Dim i As Integer = 1

        Dim com As New MySql.Data.MySqlClient.MySqlCommand
        Dim com1 As New MySql.Data.MySqlClient.MySqlCommand
        Dim sqlstr As String
        Dim plno As String = ""
        sqlstr = "select distinct(PackingListNo) from  packingdetail where OrderNo=@OrderNo"
        com = New MySql.Data.MySqlClient.MySqlCommand(sqlstr, con)
        com.Parameters.AddWithValue("@OrderNo", txtodrno.Text)
        rdr = com.ExecuteReader
        ' Each row overwrites plno, so only the last PackingListNo returned is used; if none is
        ' found, plno stays empty and the header block is skipped.
        While rdr.Read
            plno = rdr.GetString(0)

        End While
        rdr.Close()
        If plno <> "" Then
            sqlstr = "select * from  packinginfo where PackingListNo=@PackingListNo"
            com = New MySql.Data.MySqlClient.MySqlCommand(sqlstr, con)
            com.Parameters.AddWithValue("@PackingListNo", plno)
            rdr = com.ExecuteReader
            ' Exiting after one Read leaves the reader on the first row, so the GetString calls
            ' under HasRows read that row.
            While rdr.Read
                Exit While
            End While
            If rdr.HasRows Then
            Dim cltname As String = rdr.GetString(4)
            Dim txtb As TextBox
            ' A multiline TextBox splits column 4 into lines, and each line goes to column A from
            ' row 8; a three-line value fills A8 to A10.
            txtb = New TextBox()
            txtb.Multiline = True
            txtb.Text = cltname
            For ii As Integer = 0 To txtb.Lines.Length - 1
                xlWorkSheet.Cells(8 + ii, 1) = txtb.Lines(ii).ToString
            Next
            xlWorkSheet.Cells(12, 7) = rdr.GetString(15)

            xlWorkSheet.Cells(13, 7) = rdr.GetString(13)
            xlWorkSheet.Cells(14, 7) = rdr.GetString(12)
            xlWorkSheet.Cells(15, 7) = ""
            End If
            rdr.Close()
        End If

        ' Detail rows start at row 21 and move down one row per sheetdetails record.
        Dim j As Integer = 21
        Dim typ As String = ""


        Dim dd As String = ""

        sqlstr = "select * from  sheetdetails where osno=@osno"
        com = New MySql.Data.MySqlClient.MySqlCommand(sqlstr, con)
        com.Parameters.AddWithValue("@osno", Me.txtodrno.Text)
        rdr = com.ExecuteReader
        While rdr.Read

            xlWorkSheet.Cells(j, 1) = " " & rdr.GetString(14)
            xlWorkSheet.Cells(j, 2) = rdr.GetString(4)
            xlWorkSheet.Cells(j, 3) = rdr.GetString(3)
            xlWorkSheet.Cells(j, 4) = rdr.GetString(1)
            xlWorkSheet.Cells(j, 5) = rdr.GetString(5)
            ' con1 is opened and closed per row because con is still busy with rdr; this query
            ' depends only on txtodrno, so each row reads the same first ordersheet row.
            con1.Open()
            Dim sqlstr1 As String = "select distinct(len),dd,pono,dat from  ordersheet where osno=@osno"
            com1 = New MySql.Data.MySqlClient.MySqlCommand(sqlstr1, con1)
            com1.Parameters.AddWithValue("@osno", Me.txtodrno.Text)
            rdr1 = com1.ExecuteReader
            While rdr1.Read
                Exit While
            End While
            If rdr1.HasRows Then
            xlWorkSheet.Cells(7, 7) = rdr1.GetString(2)
            xlWorkSheet.Cells(7, 8) = rdr1.GetString(3)
            xlWorkSheet.Cells(8, 7) = Me.txtodrno.Text & " dt. " & rdr1.GetString(3)
            dd = rdr1.GetString(1)

            ' An unmatched unit code leaves typ holding its previous value, since typ is set only
            ' here.
            If rdr1.GetString(0) = "M" Then
                typ = "Meter"
            ElseIf rdr1.GetString(0) = "F" Then
                typ = "Feet"
            ElseIf rdr1.GetString(0) = "Y" Then
                typ = "Yard"
            ElseIf rdr1.GetString(0) = "P" Then
                typ = "Peice"

            End If
            End If


            con1.Close()
            ' For pieces cAREA is 1, so column F equals the quantity in column 5.
            If typ <> "Peice" Then
                calculateArea(rdr.GetString(1), typ)
            Else : cAREA = 1
            End If

            xlWorkSheet.Cells(j, 6) = Convert.ToDouble(cAREA) * CDbl(rdr.GetString(5))

            con1.Close()
            rdr1.Close()
            xlWorkSheet.Cells(j, 7) = rdr.GetString(15)

            Dim area As Decimal = Nothing
            ' With cAREA 2.5, column 15 at 4 and column 5 at 10, area is 100, written as 100.00.
            area = Convert.ToDouble(cAREA) * CDbl(rdr.GetString(15)) * rdr.GetString(5)
            area = Format(area, "0.00")
            xlWorkSheet.Cells(j, 8) = area
            xlWorkSheet.Cells(j, 9) = dd
            ' Clearing dd keeps one row's ordersheet value from carrying into the next row when
            ' rdr1 has no rows.
            area = Nothing
            dd = ""
            j = j + 1
        End While
        rdr.Close()



        Try
            ' The timestamp to the second makes each saved copy's name distinct; a save error is
            ' shown in a message box and the Finally block still runs.
            xlWorkBook.SaveAs(Application.StartupPath & "\Common Files\XL_report\Print_Print_Dyeing_" _
                            & Format(Date.Now, "d_M_yyyy_H_m_s"), _
            AccessMode:=Excel.XlSaveAsAccessMode.xlNoChange)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Finally
            ' This cleanup runs on success or failure; the Excel window stays visible, and only
            ' the COM references held here are released.
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
            If rdr1 IsNot Nothing AndAlso Not rdr1.IsClosed Then rdr1.Close()
            If con1.State <> System.Data.ConnectionState.Closed Then con1.Close()
            releaseObject(xlApp)
            releaseObject(xlWorkBook)
            releaseObject(xlWorkSheet)
        End Try
    End Sub
    Private Sub releaseObject(ByVal obj As Object)
        Try
            ' GC.Collect sits in Finally so it runs whether or not the release throws.
            System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            obj = Nothing
        Catch ex As Exception
            obj = Nothing
        Finally
            GC.Collect()
        End Try
    End Sub
    Public Function load_odr_no()
        txtodrno.Items.Clear()
        Dim com As New MySql.Data.MySqlClient.MySqlCommand
        Dim sqlstr As String
        Dim rdr As MySql.Data.MySqlClient.MySqlDataReader = Nothing
        Try
            ' Each distinct osno is added to both the dropdown items and its autocomplete list; on
            ' error the reader is closed and the list stays partly filled.
            sqlstr = "select distinct(osno) from  sheetdetails"
            com = New MySql.Data.MySqlClient.MySqlCommand(sqlstr, con)
            rdr = com.ExecuteReader
            While rdr.Read

                txtodrno.Items.Add(rdr.GetString(0))
                txtodrno.AutoCompleteCustomSource.Add(rdr.GetString(0))

            End While
            rdr.Close()
        Catch ex As Exception
            If rdr IsNot Nothing Then rdr.Close()
        End Try
    End Function
    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        load_odr_no()
    End Sub

End Class
