' Builds an Excel chart that counts pieces for each quality, design and color against each
' distinct carpet size in the form's list. The list rows are copied into the sortcarpetstring
' table. That table is then queried for distinct sizes, which become columns, and for nested
' distinct design, quality and color values, which become rows; each cell's count is the number of
' matching bale rows. A template workbook is filled, given Pcs and Area total rows as Excel
' formulas, saved, and its COM objects released. The table is emptied before and after, and con
' must already be open, while con1 to con3 are opened and closed around each nested reader.
Imports Excel = Microsoft.Office.Interop.Excel
Imports MySql.Data.MySqlClient
Imports TORVAVIK.components
Partial Public Class StockDetail
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shows the export progress, while lblLoad shows the progress of preparing the temp data.
    ''' </summary>
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Public Function actual_chartprnt_chk()
        Dim tcnt As Integer
        Dim i, idx As Integer
        Dim sql_dn As String
        Dim ress As String
        Dim tqty As Decimal
        Dim cnt As Integer
        Dim desn As String
        Dim lng As Integer
        Dim ln As Integer
        Dim colm As String
        Dim clr As String
        Dim lrnum As Integer
        Dim colmnSer As Short
        Dim quali As String
        Dim lngth, strt As Integer
        Dim sz As String
        Dim siz_arr As List(Of Integer)
        Dim tpcs As Integer
        ' An empty list ends the method before any table or Excel work starts.
        If lst.Items.Count = 0 Then
            MsgBox("Nothing To Print!", MsgBoxStyle.Information, "Empty List")
            Exit Function
        End If
        tcnt = 0
        lblLoad.Text = "Clearing Temp Data..."
        Dim dlt_str_qry, dlt_int_qry As MySqlCommand
        ' Failures while clearing the temp tables are ignored, so rows left from an earlier run
        ' could remain and be counted again.
        Try
            Dim dlt_str As Object = "delete  from sortcarpetstring"
            dlt_str_qry = New MySqlCommand(dlt_str, con)
            dlt_str_qry.ExecuteNonQuery()
            Dim dlt_int As Object = "delete  from sortcarpetint"
            dlt_int_qry = New MySqlCommand(dlt_int, con)
            dlt_int_qry.ExecuteNonQuery()
        Catch ex As Exception
        End Try
        lblLoad.Text = "Generating Temp Data..."
        ' The loop sits inside the Try, so the first failed insert stops all later rows and shows
        ' one message.
        Try
            For i = 0 To lst.Items.Count - 1
                Dim tmpstr_ins As Object
                tmpstr_ins = "insert into sortcarpetstring values(@v0, @v1, @v2, @v3, @v4, @v5, @v6, @v7, @v8)"
                Dim dlt_tmp As New MySqlCommand(tmpstr_ins, con)
                ' Columns are stored in a different order from the list: subitems 0, 4, 1, 2, 3,
                ' 6, 8, 7 and then 9.
                dlt_tmp.Parameters.AddWithValue("@v0", lst.Items(i).SubItems(0).Text)
                dlt_tmp.Parameters.AddWithValue("@v1", lst.Items(i).SubItems(4).Text)
                dlt_tmp.Parameters.AddWithValue("@v2", lst.Items(i).SubItems(1).Text)
                dlt_tmp.Parameters.AddWithValue("@v3", lst.Items(i).SubItems(2).Text)
                dlt_tmp.Parameters.AddWithValue("@v4", lst.Items(i).SubItems(3).Text)
                dlt_tmp.Parameters.AddWithValue("@v5", lst.Items(i).SubItems(6).Text)
                dlt_tmp.Parameters.AddWithValue("@v6", lst.Items(i).SubItems(8).Text)
                dlt_tmp.Parameters.AddWithValue("@v7", lst.Items(i).SubItems(7).Text)
                ' Rows with nine or fewer subitems store an empty string in the last column, so
                ' short rows do not throw.
                dlt_tmp.Parameters.AddWithValue("@v8", If(lst.Items(i).SubItems.Count > 9, lst.Items(i).SubItems(9).Text, ""))
                dlt_tmp.ExecuteNonQuery()
            Next
        Catch ex As Exception
            MsgBox("Error in transferring Data")
        End Try
        sql_dn = "select distinct(siz) from sortcarpetstring"
        Dim sz_int As New MySqlCommand(sql_dn, con)
        Dim drint, drin As MySqlDataReader
        drin = sz_int.ExecuteReader

        ' The first pass only counts distinct sizes into cnt, which sets how many header columns
        ' are written below.
        While drin.Read
            cnt = cnt + 1
        End While
        drin.Close()
        Dim siz_arr_str As New List(Of String)
        siz_arr = New List(Of Integer)
        siz_arr_str.Clear()
        siz_arr.Clear()
        idx = 0
        Dim sort_s As Object
        ' The same distinct query fills siz_arr_str, so its order gives both the header columns
        ' and the count columns.
        sort_s = "select distinct(siz) from sortcarpetstring"
        Dim comms As New MySqlCommand(sort_s, con)
        Dim dr As MySqlDataReader
        dr = comms.ExecuteReader
        While dr.Read
            siz_arr_str.Add(dr.GetString(0))
            idx = idx + 1
        End While
        idx = 0
        dr.Close()
        Dim rn As String
        Dim cpy As String
        Dim dlt_qry As MySqlCommand
        rn = "A5"
        Label2.Text = "Exporting Chart Data To Excel..."
        Dim objAppExcl As Excel.Application = New Excel.ApplicationClass
        Dim objBookExcl As Excel.Workbook
        Dim objSheetExcl As Excel.Worksheet
        objBookExcl = objAppExcl.Workbooks.Open(Application.StartupPath & "\Common Files\ReportToExcel\Chart_Stock_Details.xls")
        objSheetExcl = objBookExcl.Worksheets("sheet1")
        objAppExcl.Visible = True
        objSheetExcl.Cells(2, 6) = TORVAVIK.components.CompanyNam
        objSheetExcl.Cells(3, 11) = "Print Date : " & Format(Date.Today, "d/M/yyyy")
        Dim colserial As Short = 4
        idx = 0
        ' SeperateSize sets Len and Bre for each size, and they go into rows 4 and 5 starting at
        ' column 4; the header for size j therefore sits in column j + 4, matching the count
        ' cells.
        For idx = 0 To cnt - 1
            SeperateSize(siz_arr_str(idx))
            objSheetExcl.Cells(4, colserial) = Len
            objSheetExcl.Cells(5, colserial) = Bre
            colserial = colserial + 1
        Next
        ' Data rows start at row 7, and each design, quality and color combination gets the next
        ' row.
        colmnSer = 7
        tpcs = 0
        Dim spiecedcm As MySqlCommand
        Dim spiecedcmqry As MySqlDataReader
        spiecedcm = New MySqlCommand("select distinct(design) from sortcarpetstring", con)
        spiecedcmqry = spiecedcm.ExecuteReader
        Try
        ' Each nested reader uses its own connection, because a MySqlConnection can only have one
        ' open reader at a time.
        While spiecedcmqry.Read
            con1.Open()
            desn = spiecedcmqry.GetString(0)
            Dim spieceQualcm As MySqlCommand
            Dim spieceQualcmqry As MySqlDataReader
            spieceQualcm = New MySqlCommand("Select distinct(quality) from sortcarpetstring where design=@design", con1)
            spieceQualcm.Parameters.AddWithValue("@design", spiecedcmqry.GetString(0))
            spieceQualcmqry = spieceQualcm.ExecuteReader
            While spieceQualcmqry.Read
                quali = spieceQualcmqry.GetString(0)
                con2.Open()
                Dim clrspk As MySqlCommand
                Dim clrspd, clrqry As MySqlDataReader
                clrspk = New MySqlCommand("select distinct(color) from sortcarpetstring where design=@design and quality=@quality", con2)
                clrspk.Parameters.AddWithValue("@design", spiecedcmqry.GetString(0))
                clrspk.Parameters.AddWithValue("@quality", spieceQualcmqry.GetString(0))
                clrqry = clrspk.ExecuteReader
                While clrqry.Read
                    clr = clrqry.GetString(0)
                    objSheetExcl.Cells(colmnSer, 1) = "" & quali
                    objSheetExcl.Cells(colmnSer, 2) = desn
                    objSheetExcl.Cells(colmnSer, 3) = clr
                    For j = 0 To siz_arr_str.Count - 1
                        tcnt = 0
                        con3.Open()
                        Dim slnqry As MySqlCommand
                        Dim slnspdr As MySqlDataReader
                        slnqry = New MySqlCommand("select baleno from sortcarpetstring where design=@design and quality=@quality and color=@color and siz=@siz", con3)
                        slnqry.Parameters.AddWithValue("@design", spiecedcmqry.GetString(0))
                        slnqry.Parameters.AddWithValue("@quality", spieceQualcmqry.GetString(0))
                        slnqry.Parameters.AddWithValue("@color", clrqry.GetString(0))
                        slnqry.Parameters.AddWithValue("@siz", siz_arr_str(j))
                        slnspdr = slnqry.ExecuteReader
                        While slnspdr.Read
                            tcnt = tcnt + 1
                        End While

                        ' Zero counts leave the cell blank and are not added to siz_arr.
                        If tcnt = 0 Then
                        Else
                            objSheetExcl.Cells(colmnSer, j + 4) = tcnt
                            siz_arr.Add(tcnt)
                            lngth = 4
                            strt = 0
                            tqty = 0

                        End If
                        ' con3 is closed after each size, so the next size can open it again.
                        slnspdr.Close()
                        con3.Close()

                        tcnt = 0
                        cAREA = 0
                    Next
                    colmnSer = colmnSer + 1
                End While
                clrqry.Close()
                con2.Close()
            End While
            spieceQualcmqry.Close()
            con1.Close()
        End While
        Finally
        ' The Finally block closes the outer reader and every connection, even if a nested query
        ' fails.
        spiecedcmqry.Close()
        con3.Close()
        con2.Close()
        con1.Close()
        End Try
        tqty = 0
        ' colmnSer now points one row past the last data row, and that row becomes the Pcs totals
        ' row.
        objSheetExcl.Cells(colmnSer, 3) = "Pcs."
        objSheetExcl.Cells(colmnSer + 1, 3) = "Area"
        Dim sgtr As New List(Of String)
        Dim rpl As New Num2Aplha.Num2Alpha
        ' The returned strings are used as the column letters for the size columns starting at
        ' column 4.
        sgtr = rpl.Num2Alpha(4, 4 + (siz_arr_str.Count - 1))
        For j = 0 To siz_arr_str.Count - 1
            Dim sz_sp_qtr As String = siz_arr_str(j)
            ' Each Pcs total sums its column from row 6 to the last data row; for example, with
            ' rows 7 to 9 filled in column D, it writes =sum(D6:D9) in row 10.
            objSheetExcl.Cells(colmnSer, j + 4) = "=sum(" & sgtr.Item(j) & "6:" & sgtr.Item(j) & colmnSer - 1 & ")"
            Dim l As Integer
            ' Reads the leading length up to the first ".", "X" or "x"; for example, "6X9" gives 6
            ' and "200x300" gives 200.
            For k As Integer = 1 To sz_sp_qtr.Length
                If Mid(sz_sp_qtr, k, 1) = "." Or Mid(sz_sp_qtr, k, 1) = "X" Or Mid(sz_sp_qtr, k, 1) = "x" Then
                    l = Trim(Mid(sz_sp_qtr, 1, k - 1))
                    Exit For

                End If
            Next
            ' Lengths of 28 or less are treated as yards and longer ones as meters, so "6X9" takes
            ' the Yard branch.
            If l <= 28 Then
                calculateArea(sz_sp_qtr, "Yard")
            Else
                calculateArea(sz_sp_qtr, "Meter")
            End If
            ' The Area cell multiplies the area set by calculateArea for this size by that
            ' column's Pcs total, giving a live formula.
            objSheetExcl.Cells(colmnSer + 1, j + 4) = "=" & cAREA & "*" & sgtr.Item(j) & colmnSer
            tqty = tqty + cAREA
            Tot_pcs = Tot_pcs + siz_arr(j)
        Next
        ' Skips two rows below the Area row; for example, with Pcs on row 10 and Area on row 11,
        ' Total Pcs goes on row 13 and sums D10 through the last size column.
        colmnSer = colmnSer + 3
        objSheetExcl.Cells(colmnSer, 1) = "Total Pcs."
        objSheetExcl.Cells(colmnSer, 2) = "=sum(" & sgtr.Item(0) & colmnSer - 3 & ":" & sgtr.Item(sgtr.Count - 1) & colmnSer - 3 & ")"
        colmnSer = colmnSer + 1
        objSheetExcl.Cells(colmnSer, 1) = "Total Area"
        ' After the step down, colmnSer - 3 is the Area row, so with the example above Total Area
        ' on row 14 sums row 11.
        objSheetExcl.Cells(colmnSer, 2) = "=sum(" & sgtr.Item(0) & colmnSer - 3 & ":" & sgtr.Item(sgtr.Count - 1) & colmnSer - 3 & ")"
        Label2.Text = "Done."
        Dim drop_tmp As Object
        Dim tmp_drop As MySqlCommand
        ' Clears the temp data again, so the table is empty for the next run.
        drop_tmp = "delete from sortcarpetstring"
        tmp_drop = New MySqlCommand(drop_tmp, con)
        tmp_drop.ExecuteNonQuery()
        Try
            ' The file name carries the day's date; if SaveAs fails, the fallback name Chrt_B is
            ' used instead.
            objBookExcl.SaveAs(Application.StartupPath + "\Common Files\XL_Report\ Chart_Report_" & Format(Date.Now, "dd_MM_yyyy"))
        Catch ex As Exception
            objBookExcl.SaveAs(Application.StartupPath + "\Common Files\XL_Report\ Chrt_B")
        End Try
        Try
            ' Release errors are ignored, and Excel stays open and visible for the user.
            releaseObject(objAppExcl)
            releaseObject(objBookExcl)
            releaseObject(objSheetExcl)
        Catch ex As Exception
        End Try
    End Function
End Class
